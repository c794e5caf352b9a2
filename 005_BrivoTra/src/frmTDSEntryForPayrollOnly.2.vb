' Saves rows of the employee TDS grid to the database and spreads each employee's remaining
' estimated amount over the months left in the chosen financial year. For each row in the given
' range, SaveTDSDetails first updates or inserts a header record in [Employee TDS Computation
' Details], choosing between them by the Tag on column 0. It then subtracts what dsTDSDeducted
' shows as already deducted. Next it works out the remaining months from the joining date in
' column 13 and strMonthStart, splits the remainder into tax, surcharge and EC, and writes one
' [Employee TDS Adjustment Details] row per remaining month. The form fields intRow, StrSql and
' intUpdatedRow and the shared command TPFormMain.sqlCmdTPForms serve as working state, and the
' connection cnTpForms must be open before the call.
Imports System.Data.SqlClient
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.CalcEngine

Imports Microsoft.VisualBasic.ControlChars


Partial Public Class frmTDSEntryForPayrollOnly
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' intRowStart and intRowsLimit are both inclusive grid row indexes, so passing the same index
    ''' twice saves one row. Errors are logged rather than raised to the caller.
    ''' </summary>
    Private Sub SaveTDSDetails(ByVal intRowStart As Integer, ByVal intRowsLimit As Integer)
        ' Save to Database
        Try
            ' The wait cursor is put back in Finally on every exit, including the read-only exit
            ' just below.
            Cursor = Cursors.WaitCursor

            Dim TDSAdjustmentDt As DataRow
            ' One adapter, dataset and table serve every row; they are cleared and refilled before
            ' each rebuild of adjustment rows.
            Dim tdsdetailsDa, TDSAdjustmentDa As New SqlDataAdapter
            Dim tdsdetailsDs, TDSAdjustmentDs As New DataSet
            Dim TDSAdjustmentDTb As New DataTable
            Dim cbTDSAdjustmentCb As New SqlCommandBuilder
            ' Tax, Surcharge and EC first hold yearly amounts and are then divided into per-month
            ' amounts for the current row.
            Dim Tax, Surcharge, EC, PayableTaxWithoutRounding, NoOfMonth, TDSDeductedTillDate As Double
            Dim EmpJoinedMonth, intNoOfPastMonthDeducted, intItem As Integer
            Dim EmpDOJ As Date
            Dim IsOptForNewTaxSlabUnderSec115BAC As Integer = 0

            ' Read-only users without admin rights leave before any row is written. Exit Try still
            ' runs Finally.
            If TPFormMain.blnReadOnly = True And TPFormMain.blnAdminLevel = False Then Exit Try

            intRow = intRowStart

            For intRow = intRowStart To intRowsLimit
                ' The flag is reset for each row so that an unticked column 4 stores 0 instead of
                ' the previous row's value.
                IsOptForNewTaxSlabUnderSec115BAC = 0
                If Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 4).Value = True Then
                    IsOptForNewTaxSlabUnderSec115BAC = 1
                End If
                '0 for wages
                '1 for interest
                Dim TDSType, NoOfInstallments, TotalTDSDeductedtillDate As Integer
                ' TDSType is fixed at 1 and goes into both the header's EstimateTDSType and each
                ' adjustment row's TDSTYPEFlag. The 0 in TotalTDSDeductedtillDate is stored into
                ' YtoDTDSType.
                TDSType = 1
                TotalTDSDeductedtillDate = 0

                ' Employee StaffID,TDS On,TDS Type, TDS Paid for calendar year
                ' This is employee id

                If Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Tag = 1 Then ' Update
                    ' A Tag of 1 on column 0 marks a row that already has a header record for this
                    ' deductor, employee and FY. The FY key is the first four characters of the
                    ' combo text, e.g. 2019 from 2019-2020. Column 3 (months) and column 5
                    ' (estimated value) pass through Val, so blank or non-numeric text is stored
                    ' as 0.
                    StrSql = "Update  [Employee TDS Computation Details]" & " Set EstimateTDSType=" & (TDSType).ToString & " ,IsOptForNewTaxSlabUnderSec115BAC=" & (IsOptForNewTaxSlabUnderSec115BAC).ToString & ",EstimatesTDSMonth=" & Val(Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text).ToString & ",EstimatedTDSValue=" & Val(Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 5).Text).ToString & " ,YtoDTDSValue = 0,YtoDTDSType=" & (TotalTDSDeductedtillDate).ToString & ",TDSToPay = 0" & " Where DeductorAssesseeNo=" & (TPFormMain.intDeductorAssesseeNo).ToString & " And EmployeeID=@EmployeeID And FY=@FY"
                    TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
                    TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                Else
                    'Entry for Employee Wages details for new Financial year, who have not paid advance earlier
                    StrSql = "Insert Into [Employee TDS Computation Details]" & " (DeductorAssesseeNo,EmployeeID,EstimateTDSType,IsOptForNewTaxSlabUnderSec115BAC,EstimatesTDSMonth,EstimatedTDSValue,YtoDTDSValue,YtoDTDSType,FY,TDSToPay,EmployeeAssesseeNo)" & " Values (" & (TPFormMain.intDeductorAssesseeNo).ToString & ",@EmployeeID," & (TDSType).ToString & " ," & (IsOptForNewTaxSlabUnderSec115BAC).ToString & " ," & Val(Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text).ToString & "," & Val(Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 5).Text).ToString & ", 0 ," & (TotalTDSDeductedtillDate).ToString & ",@FY," & Val(0).ToString & ",@EmployeeAssesseeNo)"
                    ' New rows get a header with YtoDTDSValue and TDSToPay at 0 and with column 11
                    ' as EmployeeAssesseeNo, a value the update path above never rewrites.
                    TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString)
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeAssesseeNo", Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 11).Text.ToString)
                    TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                    StrSql = Nothing
                    TPFormMain.sqlCmdTPForms = Nothing
                End If

                ' The monthly split is built only when both the month count and the estimated
                ' value are positive. Otherwise only the header changes and existing adjustment
                ' rows are left as they are.
                If Val(Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text) > 0 And Val(Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 5).Text) > 0 Then

                    PayableTaxWithoutRounding = Val(Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 5).Text)
                    TDSDeductedTillDate = 0
                    intNoOfPastMonthDeducted = 0
                    ' dsTDSDeducted is searched by the employee ID in column 0. In the first
                    ' match, column 0 gives the amount already deducted and column 2 the number of
                    ' months deducted. With no match both stay 0.
                    If dsTDSDeducted.Tables(0).Select("EmployeeID=" & Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString & "").Length > 0 Then
                        TDSDeductedTillDate = IIf(IsDBNull(dsTDSDeducted.Tables(0).Select("EmployeeID=" & Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item(0)), 0, dsTDSDeducted.Tables(0).Select("EmployeeID=" & Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item(0))
                        intNoOfPastMonthDeducted = IIf(IsDBNull(dsTDSDeducted.Tables(0).Select("EmployeeID=" & Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item(0)), 0, dsTDSDeducted.Tables(0).Select("EmployeeID=" & Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item(2))
                    End If
                    ' For example, an estimate of 12480 with 2080 already deducted leaves 10400 to
                    ' spread.
                    PayableTaxWithoutRounding -= TDSDeductedTillDate
                    ' When past deductions meet or exceed the estimate, only the header is saved
                    ' for this row.
                    If PayableTaxWithoutRounding > 0 Then

                        ' EmpJoinedMonth becomes the number of months left to spread over, and
                        ' intItem becomes the zero-based month index where adjustment rows start.
                        ' A missing or unreadable joining date means twelve months from index 0.
                        If IsDate(Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 13).Text) = True Then
                            EmpDOJ = DateValue(Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 13).Text)

                            ' Joining before the FY's starting year counts as a full year.
                            If DateAndTime.Year(EmpDOJ) < CDbl(Strings.Left(cboFinancialYear.Text, 4)) Then
                                EmpJoinedMonth = 12
                                intItem = 0
                            ElseIf DateAndTime.Year(EmpDOJ) > CDbl(Strings.Right(cboFinancialYear.Text, 4)) Then
                                ' Joining after the FY's ending year gives 0 months, so the check
                                ' at the split below writes no adjustment rows.
                                EmpJoinedMonth = 0
                            ElseIf strMonthStart = "MAR" Then
                                ' With a March start, index 0 is March. For example, joining in
                                ' May gives 13-(5-2)=10 months starting at index 2.
                                If DateAndTime.Month(EmpDOJ) >= 3 And DateAndTime.Month(EmpDOJ) <= 12 Then
                                    EmpJoinedMonth = 13 - (DateAndTime.Month(EmpDOJ) - 2)
                                    intItem = DateAndTime.Month(EmpDOJ) - 3
                                ElseIf DateAndTime.Month(EmpDOJ) >= 1 And DateAndTime.Month(EmpDOJ) <= 2 And DateAndTime.Year(EmpDOJ) = CDbl(Strings.Right(cboFinancialYear.Text, 4)) Then
                                    ' January or February of the ending year: February gives
                                    ' 13-(2+10)=1 month at index 11.
                                    EmpJoinedMonth = 13 - (DateAndTime.Month(EmpDOJ) + 10)
                                    intItem = DateAndTime.Month(EmpDOJ) + 9
                                Else
                                    ' January or February that is not in the ending year falls
                                    ' before the year begins, so the full year applies.
                                    EmpJoinedMonth = 12
                                    intItem = 0
                                End If
                            Else
                                ' With the April start, joining in June gives 13-(6-3)=10 months
                                ' (June to March) starting at index 2.
                                If DateAndTime.Month(EmpDOJ) >= 4 And DateAndTime.Month(EmpDOJ) <= 12 Then
                                    EmpJoinedMonth = 13 - (DateAndTime.Month(EmpDOJ) - 3)
                                    intItem = DateAndTime.Month(EmpDOJ) - 4
                                ElseIf DateAndTime.Month(EmpDOJ) >= 1 And DateAndTime.Month(EmpDOJ) <= 3 And DateAndTime.Year(EmpDOJ) = CDbl(Strings.Right(cboFinancialYear.Text, 4)) Then
                                    ' January to March of the ending year: February gives
                                    ' 13-(2+9)=2 months at index 10.
                                    EmpJoinedMonth = 13 - (DateAndTime.Month(EmpDOJ) + 9)
                                    intItem = DateAndTime.Month(EmpDOJ) + 8
                                Else
                                    ' January to March outside the ending year lies before the
                                    ' year begins and is treated as a full year.
                                    EmpJoinedMonth = 12
                                    intItem = 0
                                End If
                            End If
                        Else
                            EmpJoinedMonth = 12
                            intItem = 0
                        End If

                        ' Months already deducted are taken off the count, e.g. 12 months with 3
                        ' deducted leaves 9. intItem is not changed, so rows still start from the
                        ' joining month.
                        EmpJoinedMonth -= intNoOfPastMonthDeducted
                        'Now find out Monthly Wages by dividing Wages to N in month
                        If Me.cboFinancialYear.Text >= "2018-2019" Then
                            ' The FY text is compared as a string, so 2018-2019 and later use 104
                            ' and 4 percent, and earlier years use 103 and 3 percent. Dividing by
                            ' 104 and adding 4 percent back rebuilds the payable amount: 10400
                            ' gives Tax 10000 and EC 400.
                            Tax = PayableTaxWithoutRounding / 104 * 100
                            Surcharge = 0
                            EC = (Tax + Surcharge) * 0.04
                        Else
                            Tax = PayableTaxWithoutRounding / 103 * 100
                            Surcharge = 0
                            EC = (Tax + Surcharge) * 0.03
                        End If


                        ' A Tag of 1 on column 3 replaces the plain split with one that carries a
                        ' 10 percent surcharge. Since 100 × 1.1 × 1.04 = 114.4, an amount of 11440
                        ' gives Tax 10000, Surcharge 1000 and EC 440, which add back to 11440;
                        ' 113.3 does the same with 3 percent.
                        If Val(Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Tag) = 1 Then
                            If cboFinancialYear.Text >= "2018-2019" Then
                                NoOfMonth = 114.4
                                Tax = PayableTaxWithoutRounding / NoOfMonth * 100
                                Surcharge = Tax * (0.1) '10%
                                EC = (Tax + Surcharge) * 0.04
                            Else
                                NoOfMonth = 113.3
                                Tax = PayableTaxWithoutRounding / NoOfMonth * 100
                                Surcharge = Tax * (0.1) '10%
                                EC = (Tax + Surcharge) * 0.03
                            End If
                        ElseIf dsPAYScale.Tables(0).Select("EmployeeId=" & Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString & "").Length > 0 Then
                            ' Without the column 3 Tag, the pay-scale row for the employee can
                            ' also switch on the surcharge split. A null SurchargeApplicable
                            ' counts as 0, and with no pay-scale row the plain split stands.
                            If IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeId=" & Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("SurchargeApplicable")), 0, dsPAYScale.Tables(0).Select("EmployeeId=" & Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString & "")(0).Item("SurchargeApplicable")) = 1 Then
                                If cboFinancialYear.Text >= "2018-2019" Then
                                    NoOfMonth = 114.4
                                    Tax = PayableTaxWithoutRounding / NoOfMonth * 100
                                    Surcharge = (Tax) * (0.1) '10%
                                    EC = (Tax + Surcharge) * 0.04
                                Else
                                    NoOfMonth = 113.3
                                    Tax = PayableTaxWithoutRounding / NoOfMonth * 100
                                    Surcharge = (Tax) * (0.1) '10%
                                    EC = (Tax + Surcharge) * 0.03
                                End If
                            End If
                        End If

                        ' Yearly parts become monthly parts by dividing by the remaining months
                        ' and rounding each to two decimals. For example, 10 months turns Tax
                        ' 10000 and EC 400 into 1000 and 40. With zero or negative months no
                        ' adjustment row is written.
                        If EmpJoinedMonth > 0 Then
                            Tax = Math.Round(Tax / EmpJoinedMonth, 2)
                            If Surcharge > 0 Then
                                Surcharge = Math.Round(Surcharge / EmpJoinedMonth, 2)
                            End If
                            EC = Math.Round(EC / EmpJoinedMonth, 2)
                            ' TotalTDS adds the parts after rounding, so it matches the stored
                            ' Tax, Surcharge and EC columns.
                            Dim TotalTDS As Double = Tax + Surcharge + EC

                            ' With no past deductions, the employee's adjustment rows for this FY
                            ' are rebuilt from scratch: all are deleted, then one row is added per
                            ' month from intItem to 11.
                            If intNoOfPastMonthDeducted = 0 Then


                                ' Deleting first keeps rows from an earlier save from sitting
                                ' beside the new ones. A CommandTimeout of 0 places no time limit
                                ' on the command.
                                StrSql = "Delete From [Employee TDS Adjustment Details]" & " Where DeductorAssesseeNo=" & (TPFormMain.intDeductorAssesseeNo).ToString & " And EmployeeID=@EmployeeID And  FY=@FY"
                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                'Insert New Entry
                                StrSql = "Select * From [Employee TDS Adjustment Details]" & " Where DeductorAssesseeNo=" & (TPFormMain.intDeductorAssesseeNo).ToString & " And EmployeeID=@EmployeeID And  FY=@FY"
                                ' After the delete this select returns no rows. It is filled to
                                ' give the table its columns and to give SqlCommandBuilder a
                                ' SelectCommand from which to derive the INSERT.
                                TDSAdjustmentDa = Nothing
                                TDSAdjustmentDs.Clear()
                                TDSAdjustmentDTb.Clear()
                                TDSAdjustmentDa = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                                TDSAdjustmentDa.SelectCommand.Parameters.AddWithValue("@EmployeeID", Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString)
                                TDSAdjustmentDa.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
                                TDSAdjustmentDa.Fill(TDSAdjustmentDs, "TDSAdjustment")
                                TDSAdjustmentDTb = TDSAdjustmentDs.Tables("TDSAdjustment")

                                ' The loop reuses intItem as the month index and writes indexes
                                ' intItem through 11; starting at index 2 gives ten rows. MonthID
                                ' stores the index and MonthName the matching short upper-case
                                ' month name.
                                For intItem = intItem To 11
                                    ' Entry in the database for selected StaffId
                                    TDSAdjustmentDt = TDSAdjustmentDTb.NewRow
                                    TDSAdjustmentDt.Item("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
                                    TDSAdjustmentDt.Item("EmployeeID") = Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text
                                    TDSAdjustmentDt.Item("FY") = Strings.Left(cboFinancialYear.Text, 4)
                                    ' With a March start, indexes 0 to 9 give month numbers 3 to
                                    ' 12, and 10 and 11 give 01 and 02. Otherwise 0 to 8 give 4 to
                                    ' 12, and 9 to 11 give 01 to 03. The date string only feeds
                                    ' DateValue and MonthName to get the month's name, so its year
                                    ' plays no part.
                                    If strMonthStart = "MAR" Then
                                        Dim strDate As String
                                        If intItem >= 10 And intItem <= 11 Then
                                            strDate = "01/" & IIf(intItem = 10, "01", "02") & "/1999"
                                        Else
                                            strDate = "01/" & (intItem + 3).ToString & "/1999"
                                        End If
                                        TDSAdjustmentDt.Item("MonthName") = UCase(DateAndTime.MonthName(DateAndTime.Month(DateValue(strDate)),
                                    True))
                                    Else
                                        Dim strDate As String
                                        If intItem >= 9 And intItem <= 11 Then
                                            strDate = "01/" & IIf(intItem = 9, "01", IIf(intItem = 10, "02", "03")) & "/1999"
                                        Else
                                            strDate = "01/" & (intItem + 4).ToString & "/1999"
                                        End If
                                        TDSAdjustmentDt.Item("MonthName") = UCase(DateAndTime.MonthName(DateAndTime.Month(DateValue(strDate)),
                                        True))
                                    End If
                                    TDSAdjustmentDt.Item("Tax") = Tax
                                    TDSAdjustmentDt.Item("Surcharge") = Surcharge
                                    TDSAdjustmentDt.Item("EC") = EC
                                    TDSAdjustmentDt.Item("TotalTDS") = TotalTDS
                                    TDSAdjustmentDt.Item("TDSTYPEFlag") = TDSType
                                    TDSAdjustmentDt.Item("MonthID") = intItem
                                    TDSAdjustmentDTb.Rows.Add(TDSAdjustmentDt)
                                Next
                                ' The builder attaches to the adapter, and Update then runs
                                ' generated INSERTs for the rows added in the loop.
                                cbTDSAdjustmentCb = New SqlClient.SqlCommandBuilder(TDSAdjustmentDa)
                                TDSAdjustmentDa.Update(TDSAdjustmentDs, "TDSAdjustment")
                            Else
                                ' Update Details if exists

                                StrSql = "Update [Employee TDS Adjustment Details] Set Tax=" & (Tax).ToString & ",Surcharge=" & (Surcharge).ToString & " ,EC=" & (EC).ToString & ",TotalTDS=" & (TotalTDS).ToString & "  Where DeductorAssesseeNo=" & (TPFormMain.intDeductorAssesseeNo).ToString & " And EmployeeID=@EmployeeID And FY=@FY And  MonthName not In (Select Distinct MonthName From [Employee TDS Details] Where DeductorAssesseeNo=" & (TPFormMain.intDeductorAssesseeNo).ToString & " And EmployeeID=@EmployeeID And  FY=@FY)"

                                ' When months were already deducted, the new split goes only to
                                ' adjustment rows whose MonthName has no row in [Employee TDS
                                ' Details] for this employee and FY, so deducted months keep their
                                ' stored amounts.
                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                ' If no row was updated, either there were no adjustment rows or
                                ' every stored month was already deducted. The rows are then
                                ' rebuilt as on the first-time path and corrected afterwards.
                                If (TPFormMain.sqlCmdTPForms.ExecuteNonQuery() = 0) Then
                                    StrSql = "Delete From [Employee TDS Adjustment Details]" & " Where DeductorAssesseeNo=" & (TPFormMain.intDeductorAssesseeNo).ToString & " And EmployeeID=@EmployeeID And  FY=@FY"
                                    TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString)
                                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
                                    TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                    TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                    StrSql = "Select * From [Employee TDS Adjustment Details]" & " Where DeductorAssesseeNo=" & (TPFormMain.intDeductorAssesseeNo).ToString & " And EmployeeID=@EmployeeID And  FY=@FY"
                                    TDSAdjustmentDa = Nothing
                                    TDSAdjustmentDs.Clear()
                                    TDSAdjustmentDTb.Clear()
                                    TDSAdjustmentDa = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                                    TDSAdjustmentDa.SelectCommand.Parameters.AddWithValue("@EmployeeID", Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString)
                                    TDSAdjustmentDa.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
                                    TDSAdjustmentDa.Fill(TDSAdjustmentDs, "TDSAdjustment")
                                    TDSAdjustmentDTb = TDSAdjustmentDs.Tables("TDSAdjustment")

                                    ' This rebuild starts at the joining-month index, not after
                                    ' the deducted months. Months already deducted therefore also
                                    ' get the new split here until the statement below overwrites
                                    ' them.
                                    For intItem = intItem To 11
                                        ' Entry in the database for selected StaffId
                                        TDSAdjustmentDt = TDSAdjustmentDTb.NewRow
                                        TDSAdjustmentDt.Item("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
                                        TDSAdjustmentDt.Item("EmployeeID") = Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text
                                        TDSAdjustmentDt.Item("FY") = Strings.Left(cboFinancialYear.Text, 4)
                                        If strMonthStart = "MAR" Then
                                            Dim strDate As String
                                            If intItem >= 10 And intItem <= 11 Then
                                                strDate = "01/" & IIf(intItem = 10, "01", "02") & "/1999"
                                            Else
                                                strDate = "01/" & (intItem + 3).ToString & "/1999"
                                            End If
                                            TDSAdjustmentDt.Item("MonthName") = UCase(DateAndTime.MonthName(DateAndTime.Month(DateValue(strDate)),
                                        True))
                                        Else
                                            Dim strDate As String
                                            If intItem >= 9 And intItem <= 11 Then
                                                strDate = "01/" & IIf(intItem = 9, "01", IIf(intItem = 10, "02", "03")) & "/1999"
                                            Else
                                                strDate = "01/" & (intItem + 4).ToString & "/1999"
                                            End If
                                            TDSAdjustmentDt.Item("MonthName") = UCase(DateAndTime.MonthName(DateAndTime.Month(DateValue(strDate)),
                                            True))
                                        End If
                                        TDSAdjustmentDt.Item("Tax") = Tax
                                        TDSAdjustmentDt.Item("Surcharge") = Surcharge
                                        TDSAdjustmentDt.Item("EC") = EC
                                        TDSAdjustmentDt.Item("TotalTDS") = TotalTDS
                                        TDSAdjustmentDt.Item("TDSTYPEFlag") = TDSType
                                        TDSAdjustmentDt.Item("MonthID") = intItem
                                        TDSAdjustmentDTb.Rows.Add(TDSAdjustmentDt)
                                    Next
                                    cbTDSAdjustmentCb = New SqlClient.SqlCommandBuilder(TDSAdjustmentDa)
                                    TDSAdjustmentDa.Update(TDSAdjustmentDs, "TDSAdjustment")

                                    ' This joins on employee, deductor, FY and MonthName and
                                    ' copies the deducted TDSDeducted, Surcharge and EducationCess
                                    ' into the matching adjustment rows, with TotalTDS set to
                                    ' their sum. Months not yet deducted keep the new split.
                                    StrSql = "Update [Employee TDS Adjustment Details] Set Tax=[Employee TDS Details].TDSDeducted,Surcharge=[Employee TDS Details].Surcharge, EC=[Employee TDS Details].EducationCess,TotalTDS=[Employee TDS Details].TDSDeducted + [Employee TDS Details].Surcharge + [Employee TDS Details].EducationCess  From [Employee TDS Details] Where [Employee TDS Adjustment Details].DeductorAssesseeNo=" & (TPFormMain.intDeductorAssesseeNo).ToString & " And  [Employee TDS Adjustment Details].EmployeeID=@EmployeeID And [Employee TDS Adjustment Details].FY=@FY And  [Employee TDS Adjustment Details].EmployeeID=[Employee TDS Details].EmployeeID And [Employee TDS Adjustment Details].DeductorAssesseeNo=[Employee TDS Details].DeductorAssesseeNo" & " And [Employee TDS Adjustment Details].[MonthName]=[Employee TDS Details].[MonthName] And [Employee TDS Details].FY=@FY"
                                    TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Text.ToString)
                                    TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
                                    TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                    TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                                End If


                            End If
                        End If

                    End If
                End If

                ' Setting the Tag to 1 sends the next save of this row down the update path,
                ' including saves where the split was skipped.
                Me.sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Tag = 1
                ' Once a row is saved, its index is taken out of
                ' EmpForThoseTaxComputedFromPayScale.
                If Me.EmpForThoseTaxComputedFromPayScale.Contains(intRow) Then
                    Me.EmpForThoseTaxComputedFromPayScale.Remove(intRow)
                End If
            Next


            ' intUpdatedRow is set back to -1 only when the whole range saved; an exception skips
            ' this line.
            intUpdatedRow = -1

        Catch ex As Exception
            ' An error is logged and not rethrown, and rows after the failing one are not
            ' processed in this call.
            LogError(ex.Message, "SaveTDSDetails", True)
        Finally
            ' Finally clears StrSql and the shared command, closes TPFormMain.sqlReaderTPForms and
            ' resets the cursor on every exit path.
            StrSql = Nothing
            TPFormMain.sqlCmdTPForms = Nothing
            TPFormMain.sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
