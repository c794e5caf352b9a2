' Fills the deductor options form for the deductor held in intDeductorAssesseeNo, using the shared
' connection cnTpForms. One settings row is read first and turned into text boxes, check boxes and
' combo selections. Then the stored organisation logo is drawn on picLogo. Last, the class,
' department and designation lists are loaded into the shared tables dtClass, dtDepartment and
' dtDesignation and copied into their three spread sheets. The reader, command and query text are
' shared form fields, so each query must finish, and its reader be closed, before the next one
' starts.
Imports System.IO
Partial Public Class frmDeductorOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs cnTpForms to be open and intDeductorAssesseeNo to be set before it runs, because
    ''' ExecuteReader and Fill use that connection and every query filters on that number.
    ''' </summary>
    Private Sub LoadOptions()
        Try
            StrSql = "Select * From [Deductor Option Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' If several option rows match, each one is applied in turn, so the last row read
            ' decides every control; with no rows the controls keep their current values.
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read
                    ' Only the establishment name turns doubled single quotes back into single
                    ' ones, so a stored A''B shows as A'B; the other text fields are shown as
                    ' stored.
                    txtEstablishmentName.Text = Replace(IIf(IsDBNull(sqlReaderTPForms("EstablishmentName")), "", sqlReaderTPForms("EstablishmentName")), "''", "'")
                    txtEstablishmentAddr1.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentAddr1")), "", sqlReaderTPForms("EstablishmentAddr1"))
                    txtEstablishmentAddr2.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentAddr2")), "", sqlReaderTPForms("EstablishmentAddr2"))
                    txtEstablishmentPhNo.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentPhNo")), "", sqlReaderTPForms("EstablishmentPhNo"))
                    txtEstablishmentFaxNo.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentFaxNo")), "", sqlReaderTPForms("EstablishmentFaxNo"))
                    txtCity.Text = IIf(IsDBNull(sqlReaderTPForms("City")), "", sqlReaderTPForms("City"))
                    txtState.Text = IIf(IsDBNull(sqlReaderTPForms("State")), "", sqlReaderTPForms("State"))
                    ' None of these Select Case blocks has a Case Else, so a value other than 0 or
                    ' 1 leaves the control unchanged; for the nature of the establishment, 0
                    ' checks only the private box and 1 checks only the government box.
                    Select Case sqlReaderTPForms("EstablishmentNature")
                        Case 0
                            chkPrivateEstt.Checked = True
                        Case 1
                            chkGovtEstt.Checked = True
                    End Select
                    ' strPrefix is shared form state: 0 clears it, and 1 sets it from
                    ' EmployeeIDPrefix (Nothing when that is null) and shows it in
                    ' txtEmployeePrefix; the prefix text box is not touched when the value is 0.
                    Select Case sqlReaderTPForms("GenerateEmployeeID")
                        Case 0
                            chkGenerateEmployeeID.Checked = False
                            strPrefix = Nothing
                        Case 1
                            chkGenerateEmployeeID.Checked = True
                            strPrefix = IIf(IsDBNull(sqlReaderTPForms("EmployeeIDPrefix")), Nothing, sqlReaderTPForms("EmployeeIDPrefix"))
                            txtEmployeePrefix.Text = strPrefix
                    End Select
                    Select Case sqlReaderTPForms("PopulateCommAddr")
                        Case 0
                            chkPupulateDeductorAddress.Checked = False
                        Case 1
                            chkPupulateDeductorAddress.Checked = True
                    End Select
                    Select Case sqlReaderTPForms("ComputeEstimatedTDS")
                        Case 0
                            chkComputeTDSOnEstimateBasis.Checked = False
                        Case 1
                            chkComputeTDSOnEstimateBasis.Checked = True
                    End Select
                    Select Case sqlReaderTPForms("ComputeYtoDTDS")
                        Case 0
                            chkComputeTdsOnYtoDBasis.Checked = False
                        Case 1
                            chkComputeTdsOnYtoDBasis.Checked = True
                    End Select
                    ' A null in this column skips the Select Case, so the box keeps whatever state
                    ' it already had.
                    If sqlReaderTPForms("PrintOtherInfoDetailsInPayslip") Is System.DBNull.Value = False Then
                        Select Case sqlReaderTPForms("PrintOtherInfoDetailsInPayslip")
                            Case 0
                                chkSHowOtherInfoDetailsInMonthlyPayslip.Checked = False
                            Case 1
                                chkSHowOtherInfoDetailsInMonthlyPayslip.Checked = True
                        End Select
                    End If
                    If Not IsDBNull(sqlReaderTPForms("ShowLogo")) Then
                        Select Case sqlReaderTPForms("ShowLogo")
                            Case 0
                                chkSHowLogoinPayslip.Checked = False
                            Case 1
                                chkSHowLogoinPayslip.Checked = True
                        End Select
                    End If
                    ' The box is cleared first, so when it is disabled it stays unchecked whatever
                    ' is stored; only when enabled does a stored 1 check it, and a null counts as
                    ' 0.
                    chkSHowHeadOfficeNameinPayslip.Checked = False
                    If chkSHowHeadOfficeNameinPayslip.Enabled = True Then
                        If IIf(IsDBNull(sqlReaderTPForms("PopulateHeadofficeName")), 0, sqlReaderTPForms("PopulateHeadofficeName")) = 1 Then
                            chkSHowHeadOfficeNameinPayslip.Checked = True
                        Else
                            chkSHowHeadOfficeNameinPayslip.Checked = False
                        End If
                    End If

                    If IIf(IsDBNull(sqlReaderTPForms("HideTanBarcode")), 0, sqlReaderTPForms("HideTanBarcode")) = 0 Then
                        chkHideTanBarcode.Checked = True
                    Else
                        chkHideTanBarcode.Checked = False
                    End If

                    ' For these two-way flags a null counts as 0, so null and 0 both clear the box
                    ' and any other number checks it.
                    If IIf(IsDBNull(sqlReaderTPForms("ShowOvertimeColumn")), 0, sqlReaderTPForms("ShowOvertimeColumn")) = 0 Then
                        chkShowOvertimeColumn.Checked = False
                    Else
                        chkShowOvertimeColumn.Checked = True
                    End If

                    If IIf(IsDBNull(sqlReaderTPForms("PrintYtoDDetailsInPayslip")), 0, sqlReaderTPForms("PrintYtoDDetailsInPayslip")) = 0 Then
                        chkShowYtoDDetailsInPayslip.Checked = False
                    Else
                        chkShowYtoDDetailsInPayslip.Checked = True
                    End If
                    If IIf(IsDBNull(sqlReaderTPForms("EmpAttendancePwd")), 0, sqlReaderTPForms("EmpAttendancePwd")) = 0 Then
                        chkAskEmpPwdForAttn.Checked = False
                    Else
                        chkAskEmpPwdForAttn.Checked = True
                    End If
                    ' A null retirement age shows as 60.
                    txtRetiermentAge.Text = IIf(IsDBNull(sqlReaderTPForms("RetiermentAge")), 60, sqlReaderTPForms("RetiermentAge"))

                    ' These flags only ever check their box; a false or null value does not clear
                    ' it, so the box keeps its earlier state in that case.
                    If IIf(IsDBNull(sqlReaderTPForms("Use24hrsFormat")), False, sqlReaderTPForms("Use24hrsFormat")) = True Then
                        chk24HrsFormat.Checked = True
                    End If
                    If IIf(IsDBNull(sqlReaderTPForms("AlwaysLoadEmployeeOrderByCode")), False, sqlReaderTPForms("AlwaysLoadEmployeeOrderByCode")) = True Then
                        chkAlwaysLoadEmpByCode.Checked = True
                    End If
                    rtxtInstruction.Text = IIf(IsDBNull(sqlReaderTPForms("PayslipInstructions")), "", sqlReaderTPForms("PayslipInstructions"))
                    ' A null font name falls back to Arial and a null font size to 10.
                    cboFontName.Text = IIf(IsDBNull(sqlReaderTPForms("PaySlipFont")), "Arial", sqlReaderTPForms("PaySlipFont"))
                    cboFont.Text = IIf(IsDBNull(sqlReaderTPForms("FontSize")), "10", sqlReaderTPForms("FontSize"))

                    If IIf(IsDBNull(sqlReaderTPForms("UseEmployeeIDasEmpAttendanceID")), False, sqlReaderTPForms("UseEmployeeIDasEmpAttendanceID")) = True Then
                        chkUseIDAsExterNalEmpID.Checked = True
                    End If
                    If IIf(IsDBNull(sqlReaderTPForms("UseHourlyBasisManualAttendanceRegister")), False, sqlReaderTPForms("UseHourlyBasisManualAttendanceRegister")) = True Then
                        chkHourlyBasisManualAttendanceRegister.Checked = True
                    End If
                    ' From here on each flag is assigned directly, so the box is set or cleared on
                    ' every row, and a null clears it.
                    chkDoNotComputeSalaryForWhomePayModeIsONHOLD.Checked = IIf(IsDBNull(sqlReaderTPForms("DoNotComputeSalaryForWhomePaymentModeIsOnHold")), False, sqlReaderTPForms("DoNotComputeSalaryForWhomePaymentModeIsOnHold"))
                    chkIgnoreFractionalPart.Checked = IIf(IsDBNull(sqlReaderTPForms("IgnoreFractionalPartofWorkingHr")), False, sqlReaderTPForms("IgnoreFractionalPartofWorkingHr"))
                    chkRoundAllowances.Checked = IIf(IsDBNull(sqlReaderTPForms("RoundAllowances")), False, sqlReaderTPForms("RoundAllowances"))
                    chkAutoLoadWeekDayOff.Checked = IIf(IsDBNull(sqlReaderTPForms("AutoLoadWeekDayOff")), False, sqlReaderTPForms("AutoLoadWeekDayOff"))
                    chkConsiderOvertimeinDays.Checked = IIf(IsDBNull(sqlReaderTPForms("AlwaysConsiderOvertimeInDays")), False, sqlReaderTPForms("AlwaysConsiderOvertimeInDays"))
                    chkUseSingleColumn.Checked = IIf(IsDBNull(sqlReaderTPForms("UseSingleColumnForOtherSpecifiedItems")), False, sqlReaderTPForms("UseSingleColumnForOtherSpecifiedItems"))
                    chkExcludeAttendance.Checked = IIf(IsDBNull(sqlReaderTPForms("ExcludeWeedayOffAttendance")), False, sqlReaderTPForms("ExcludeWeedayOffAttendance"))
                    chkUseEmployeewiseLeavestructure.Checked = IIf(IsDBNull(sqlReaderTPForms("UseEmployeeWiseLeaveStructure")), False, sqlReaderTPForms("UseEmployeeWiseLeaveStructure"))
                    chkUseMultipleInstanceAttendanceRegister.Checked = IIf(IsDBNull(sqlReaderTPForms("UseMultipleInstanceAttRegister")), False, sqlReaderTPForms("UseMultipleInstanceAttRegister"))
                    chkExcludeBreakTimeFromAttendance.Checked = IIf(IsDBNull(sqlReaderTPForms("ExcludeBreakTimeFromDailyAttendance")), False, sqlReaderTPForms("ExcludeBreakTimeFromDailyAttendance"))
                    chkShowLeaveSummaryInPayslip.Checked = IIf(IsDBNull(sqlReaderTPForms("ShowLeaveSummaryInPayslip")), False, sqlReaderTPForms("ShowLeaveSummaryInPayslip"))
                    chkShowAllAllAndDed.Checked = IIf(IsDBNull(sqlReaderTPForms("ShowAllAllandDed")), False, sqlReaderTPForms("ShowAllAllandDed"))
                    chkShowAdvanceSummary.Checked = IIf(IsDBNull(sqlReaderTPForms("ShowAdvanceSummary")), False, sqlReaderTPForms("ShowAdvanceSummary"))
                    chkSortBrSrNo.Checked = IIf(IsDBNull(sqlReaderTPForms("SortEmployeeBySrNo")), False, sqlReaderTPForms("SortEmployeeBySrNo"))
                    chkConsiderLeaveDeductionAsPerLastMonthPay.Checked = IIf(IsDBNull(sqlReaderTPForms("AlwaysConsiderLeavesDeductionAsPerLastMonthPay")), False, sqlReaderTPForms("AlwaysConsiderLeavesDeductionAsPerLastMonthPay"))
                    chkUseCalendarYearLeaveStructure.Checked = IIf(IsDBNull(sqlReaderTPForms("UseCalendarYearForLeaveStructure")), False, sqlReaderTPForms("UseCalendarYearForLeaveStructure"))
                    chkAdjustPaidLeaveinNextYear.Checked = IIf(IsDBNull(sqlReaderTPForms("AdjustLeaveInNextYear")), False, sqlReaderTPForms("AdjustLeaveInNextYear"))
                    ' A null formula option selects the first entry; the stored number is used as
                    ' the list index as it stands.
                    cboFormulaDefinitionOption.SelectedIndex = IIf(IsDBNull(sqlReaderTPForms("OptionforFormulaDefinition")), 0, sqlReaderTPForms("OptionforFormulaDefinition"))
                    chkAlwaysSendCustomizePayslip.Checked = IIf(IsDBNull(sqlReaderTPForms("AlwaysEmailCustomizPayslip")), False, sqlReaderTPForms("AlwaysEmailCustomizPayslip"))
                    chkRoundAllowanceInPayscale.Checked = IIf(IsDBNull(sqlReaderTPForms("RoundAllowanceInPayscale")), False, sqlReaderTPForms("RoundAllowanceInPayscale"))
                    chkAlwaysRoundESICToNextDigit.Checked = IIf(IsDBNull(sqlReaderTPForms("AlwaysRoundESICFundToNextDigit")), False, sqlReaderTPForms("AlwaysRoundESICFundToNextDigit"))
                    chkAutoDownloadLogs.Checked = IIf(IsDBNull(sqlReaderTPForms("AutoDownloadAttendanceLog")), False, sqlReaderTPForms("AutoDownloadAttendanceLog"))
                    ' The working hour is loaded only when FeaturesCollection's first table has a
                    ' row whose FeatureID equals EncryptString of 14; otherwise txtWorkingHour
                    ' keeps its text.
                    If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(CStr(14)) & "'").Length > 0 Then
                        ' Val turns the stored value into a number before it is shown, so a null
                        ' becomes "" and then 0, and a stored 8.5 shows as 8.5.
                        txtWorkingHour.Text = Val(IIf(IsDBNull(sqlReaderTPForms("WorkingHourForOTRate")), "", sqlReaderTPForms("WorkingHourForOTRate"))).ToString
                    End If
                    chkEmailDefaultPayPassProt.Checked = IIf(IsDBNull(sqlReaderTPForms("EmailPaySlipPassProtect")), False, sqlReaderTPForms("EmailPaySlipPassProtect"))
                    chkHourlyAttendanceRegister.Checked = IIf(IsDBNull(sqlReaderTPForms("UseHourlyAttendenceRegister")), False, sqlReaderTPForms("UseHourlyAttendenceRegister"))
                    chkAlwaysCalculateLWF.Checked = IIf(IsDBNull(sqlReaderTPForms("AlwaysCalculateLWF")), False, sqlReaderTPForms("AlwaysCalculateLWF"))
                    chkConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime.Checked = IIf(IsDBNull(sqlReaderTPForms("ConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime")), False, sqlReaderTPForms("ConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime"))
                    chkDoNotDeductTDSForAllEmployee.Checked = IIf(IsDBNull(sqlReaderTPForms("DoNotDeductTDSForAllEmployee")), False, sqlReaderTPForms("DoNotDeductTDSForAllEmployee"))
                    chkDoNotShowBonusColumn.Checked = IIf(IsDBNull(sqlReaderTPForms("DoNotShowBonusColumn")), False, sqlReaderTPForms("DoNotShowBonusColumn"))
                End While
            End If
            ' The settings reader has to be closed here, because a connection without multiple
            ' active result sets allows only one open reader and the logo query reuses cnTpForms.
            sqlReaderTPForms.Close()
            ' Rows with a null logo are left out by the query, so the byte cast below always gets
            ' data; if several logos match, the last one read stays on picLogo.
            StrSql = "Select * From [Organisation Logo Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "" & " And OrganisationLogo Is Not Null "
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read
                    Dim Logo() As Byte
                    Logo = sqlReaderTPForms("OrganisationLogo")
                    Dim ms As MemoryStream
                    ' The memory stream is not closed, because a Bitmap built from a stream needs
                    ' that stream for as long as the image is in use.
                    ms = New MemoryStream(Logo)
                    Dim bmp As Bitmap
                    bmp = New Bitmap(ms)
                    picLogo.BackgroundImage = bmp
                    picLogo.BackgroundImageLayout = ImageLayout.Stretch
                End While
            End If
            sqlReaderTPForms.Close()
            ' One DataSet holds all three lists under different table names, so each Fill adds a
            ' new table and does not overwrite an earlier one.
            Dim dsTemp As New DataSet
            StrSql = "Select * From [Employee Class Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And ClassName Is Not Null And ClassName <> ''"
            adClass = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adClass.Fill(dsTemp, "ClassList")
            ' The old table's rows are cleared before the field is pointed at the newly filled
            ' table.
            dtClass.Clear()
            dtClass = dsTemp.Tables("ClassList")
            For i = 0 To dtClass.Rows.Count - 1
                ' The sheet grows by one row whenever the next index reaches its last row, so a
                ' blank row always stays at the end; with RowCount 3, indices 0 and 1 fit, and at
                ' i = 2 the check 2 >= 2 raises RowCount to 4.
                If i >= sprDefinedEmployeeLevels_Sheet1.RowCount - 1 Then
                    sprDefinedEmployeeLevels_Sheet1.RowCount = sprDefinedEmployeeLevels_Sheet1.RowCount + 1
                End If
                ' The sequence number is kept in the first cell's Tag, apart from the visible name
                ' and code columns.
                sprDefinedEmployeeLevels_Sheet1.Cells(i, 0).Tag = dtClass.Rows(i)("ClassSeqNo").ToString
                sprDefinedEmployeeLevels_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dtClass.Rows(i)("ClassName")), "", dtClass.Rows(i)("ClassName"))
                sprDefinedEmployeeLevels_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dtClass.Rows(i)("ClassCode")), "", dtClass.Rows(i)("ClassCode"))
            Next
            Dim ctb As New FarPoint.Win.Spread.CellType.CheckBoxCellType()
            ' Unlike the class and designation queries, this one does not filter out blank names,
            ' so every department of the deductor is listed, sorted by name.
            StrSql = "Select * From [Employee Department Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " Order By Departmentname"
            adDepartment = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adDepartment.Fill(dsTemp, "DeptList")
            dtDepartment.Clear()
            dtDepartment = dsTemp.Tables("DeptList")
            For i = 0 To dtDepartment.Rows.Count - 1
                If i >= sprDefinedEmpClass_Sheet1.RowCount - 1 Then
                    sprDefinedEmpClass_Sheet1.RowCount = sprDefinedEmpClass_Sheet1.RowCount + 1
                End If
                sprDefinedEmpClass_Sheet1.Cells(i, 0).Tag = dtDepartment.Rows(i)("DeptSeqNo").ToString
                sprDefinedEmpClass_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dtDepartment.Rows(i)("Departmentname")), "", dtDepartment.Rows(i)("Departmentname"))
                sprDefinedEmpClass_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dtDepartment.Rows(i)("DeptCode")), "", dtDepartment.Rows(i)("DeptCode"))
                ' Column 2 is checked only when ShiftApplicable is 1; a null counts as 0 and
                ' leaves the cell as it was.
                If IIf(IsDBNull(dtDepartment.Rows(i)("ShiftApplicable")), 0, dtDepartment.Rows(i)("ShiftApplicable")) = 1 Then
                    sprDefinedEmpClass_Sheet1.Cells(i, 2).Value = True
                End If
            Next
            ' Under SQL Server's trailing-space rules, the comparison with a single space also
            ' removes empty designations, and the rest are sorted by name.
            StrSql = "Select * From [Employee Designation Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Designation Is Not Null And Designation <> ' ' Order By Designation"
            adDesignation = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adDesignation.Fill(dsTemp, "DesignaionList")
            dtDesignation.Clear()
            dtDesignation = dsTemp.Tables("DesignaionList")
            For i = 0 To dtDesignation.Rows.Count - 1
                If i >= sprDesignation_Sheet1.RowCount - 1 Then
                    sprDesignation_Sheet1.RowCount = sprDesignation_Sheet1.RowCount + 1
                End If
                sprDesignation_Sheet1.Cells(i, 0).Tag = dtDesignation.Rows(i)("DesigSeqNo").ToString
                sprDesignation_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dtDesignation.Rows(i)("Designation")), "", dtDesignation.Rows(i)("Designation"))
                sprDesignation_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dtDesignation.Rows(i)("DesignationCode")), "", dtDesignation.Rows(i)("DesignationCode"))
            Next

            ' Both combos are reset to their first entry after every load, so each must hold at
            ' least one item, or setting the index throws and the error is logged through the
            ' Catch.
            cboSelectListOption.SelectedIndex = 0
            cboRecruitementType.SelectedIndex = 0


        Catch ex As Exception
            ' Any failure logs only the message under the name LoadOption, and every step after
            ' the failing one is skipped, so the later controls and lists keep their previous
            ' contents.
            LogError(ex.Message, "LoadOption", True)
        Finally
            ' The reader is closed again here so that it is also released when an exception skips
            ' the normal Close calls; calling Close on a reader that is already closed has no
            ' effect.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub
End Class
