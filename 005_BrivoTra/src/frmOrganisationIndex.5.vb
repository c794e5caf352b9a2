' Reads the option settings stored for one deductor in the [Deductor Option Details] table and
' copies them into the form's option fields, which other payroll, attendance and payslip code then
' reads. LoadOptions first puts every field back to a default. It then runs one query keyed on
' intDeductorAssesseeNo through cnTpForms and overwrites the fields from each returned row, using
' a default for any NULL column. It also sets whether chkAutoDownloadAttendance is visible, and
' reads the overtime working-hour value only if a matching entry exists in FeaturesCollection.
' intDeductorAssesseeNo and FeaturesCollection must be filled before the call, and any error is
' logged instead of raised.
Imports BrivoTra.clsErrorLogAlone
Imports FarPoint.Win.Spread.Model
Imports System.Security.Cryptography
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal
Imports System.Web.HttpUtility
Imports System.Math
Imports System.Security.Principal
Imports System.Data.SqlClient
Imports TPAuth.TPAdmin
Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' If the query returns several rows for the deductor, each row overwrites the fields set by
    ''' the row before, so the last row read decides every value. If it returns no rows, the fields
    ''' keep the reset values below and the check box keeps its current visibility.
    ''' </summary>
    Public Sub LoadOptions()
        ' Any runtime error jumps to ErrHandler, such as a column name the table lacks or a stored
        ' value that cannot be converted to its target field. Fields already assigned from the
        ' current row keep their new values, and every field after the failing line keeps its
        ' reset value.
        On Error GoTo ErrHandler

        ' These resets are the values used when no row matches. Flags assigned only inside the
        ' loop, such as blnHideTanBarcode, blnShowPaidHolidaysColumn and blnEmailPassProtSalSlip,
        ' are reset here as well.
        dblOTRateWorkingHour = 0
        intAutoGenerateEmployeeID = 0
        intPopulateDeductorCommunicationAddr = 0
        blnPrintOtherInfoInPayslip = False
        blnPrintYtoDDetailsInPayslip = False
        blnPopulateHeadOfficeName = False
        blnEmployePwdForAttendance = False
        blnAlwaysSortEmployeeByCode = False
        blnDoNotDeductTDSForAllEmployee = False
        blnUse24HrsFormat = False
        strEmployeeIDPrefix = Nothing
        blnShowLogo = False
        strLogoToshow = Nothing
        sqlCmdTPForms = Nothing
        strPayslipInstructions = Nothing
        blnAlwaysClubLeaveAgainstHolidayOrWeekDayOff = False
        blnUseEmployeeIDAsExternalAttendanceSystemID = False
        blnHourlyBasisManualAttendanceRegister = False
        blnIgnoreFractionalPartOfWorkinhHrs = False
        blnAlwaysRoundAllAllowances = False
        strPaySlipFontName = Nothing
        strPayslipFontSize = Nothing
        blnAlwaysConsiderOvertimeInDays = False
        blnUseSingleColumnForOtherSpecifiedItems = False
        blnAlwaysCalculateSalaryForFixedDays = False
        blnAlwaysComputePFOnDaysInMonth = False
        blnAlwaysComputeESICOnDaysInMonth = False
        blnExcludeWeeklyOffAttendance = False
        blnUseEmployeeWiseLeaveStructure = False
        blnUseMultipleInstanceAttendanceRegister = False
        blnExcludeBreakTimeFromDailyAttendance = False
        blnShowLeaveSummaryInDefaultPaySlip = False
        blnDoNotShowBonusColumnInPaymentDetails = False
        blnAlwaysShowAllandDedEveniftheyareZero = False
        blnShowAdvanceSummaryInPaySlip = False
        blnUseStatewisePFandESICDetails = False
        blnSortEmployeeBySrNo = False
        blnConsiderLeavesDeductionAsPerLastMonthPayScale = False
        blnUseCalendarYearForLeaveManagement = False
        blnAdjustPaidLeaveInNextYear = False
        blnPTIn6MonForTamilnadu = False
        blnDoNotComputeSalaryWhomePayModeOnHold = False
        AlwaysEmailCustomizePayslip = False
        blnRoundAllowanceInPayscale = False
        blnAlwaysRoundESICToNextDigit = False
        blnShowMonthDayAsSalaryCalculationDayInSalaryStructure = False
        ' This is the only flag reset to True, and it matches the NULL default read from
        ' ComputePTOnAddEarning. So blnComputePTOnAddEarning stays True unless a row stores False.
        blnComputePTOnAddEarning = True
        blnAutoDownloadAttendanceLog = False
        blnAlwaysLoadSalTDSTransactionAsPerSalMonth = False
        blnDoNotShowTDSDetails = False
        blnAlwaysCalculateLWF = False
        blnConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime = False
        ' 26 is also the fallback used when FixedSalaryDays is NULL, so a missing row and a NULL
        ' column give the same value.
        dblFixedSalaryDays = 26
        FormulaDefinitionParameter = 0
        blnHideTanBarcode = False
        blnShowPaidHolidaysColumn = False
        blnShowLayOffColumn = False
        blnAutoLoadWeekDayOff = False
        blnShowOvertimeColumn = False
        SpecialCommissionApplicable = False
        AlwaysGiveFixedAmountAllowance = False
        SpecialDeductionApplicable = False
        strSpecialAll = ""
        strSpecialDeduction = ""
        blnConsiderOTInPFPTESIC = False
        blnEmailPassProtSalSlip = False
        blnHourlyAttendanceRegister = False

        ' The deductor number is concatenated as text into the WHERE clause, so
        ' intDeductorAssesseeNo must hold the current deductor before the call. A number that
        ' matches no row leaves all the reset defaults in place.
        StrSql = "Select * From [Deductor Option Details] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + ""

        CheckDatabaseConnection()
        ' The command and reader are form-level fields rather than locals, which is why the
        ' ExitHere block clears and closes them.
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        ' A SqlClient connection normally carries one open reader at a time, so this reader must
        ' be closed before other commands run on cnTpForms. The ExitHere block closes it on both
        ' the normal and the error path.
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows = True Then
            While sqlReaderTPForms.Read
                ' Only the values 1 and 0 are handled. A value of 1 turns auto generation on and
                ' takes the prefix, falling back to "E" when EmployeeIDPrefix is NULL. Any other
                ' value leaves intAutoGenerateEmployeeID and strEmployeeIDPrefix as the reset or
                ' an earlier row left them.
                Select Case sqlReaderTPForms("GenerateEmployeeID")
                    Case 1
                        intAutoGenerateEmployeeID = 1
                        strEmployeeIDPrefix = IIf(IsDBNull(sqlReaderTPForms("EmployeeIDPrefix")) = True, "E", sqlReaderTPForms("EmployeeIDPrefix"))
                    Case 0
                        intAutoGenerateEmployeeID = 0
                End Select
                ' IIf evaluates both value arguments before choosing, so the column is always read
                ' and the IsDBNull test only picks which result is kept. Here, and in the similar
                ' lines below, NULL becomes False and any other value is assigned as stored.
                blnDoNotComputeSalaryWhomePayModeOnHold = IIf(IsDBNull(sqlReaderTPForms("DoNotComputeSalaryForWhomePaymentModeIsOnHold")) = True, False, sqlReaderTPForms("DoNotComputeSalaryForWhomePaymentModeIsOnHold"))
                ' These columns are compared as numbers: NULL becomes 0, and then only 1 gives
                ' True. For example, PopulateCommAddr = 1 gives True, while NULL (read as 0) or 2
                ' gives False. The same pattern covers the lines down to EmpAttendancePwd.
                intPopulateDeductorCommunicationAddr = IIf(IIf(IsDBNull(sqlReaderTPForms("PopulateCommAddr")) = True, 0, sqlReaderTPForms("PopulateCommAddr")) = 1, True, False)
                blnPrintOtherInfoInPayslip = IIf(IIf(IsDBNull(sqlReaderTPForms("PrintOtherInfoDetailsInPayslip")) = True, 0, sqlReaderTPForms("PrintOtherInfoDetailsInPayslip")) = 1, True, False)
                blnShowLogo = IIf(IIf(IsDBNull(sqlReaderTPForms("ShowLogo")) = True, 0, sqlReaderTPForms("ShowLogo")) = 1, True, False)
                blnPopulateHeadOfficeName = IIf(IIf(IsDBNull(sqlReaderTPForms("PopulateHeadofficeName")) = True, 0, sqlReaderTPForms("PopulateHeadofficeName")) = 1, True, False)
                blnHideTanBarcode = IIf(IIf(IsDBNull(sqlReaderTPForms("HideTanBarcode")) = True, 0, sqlReaderTPForms("HideTanBarcode")) = 1, True, False)
                blnPrintYtoDDetailsInPayslip = IIf(IIf(IsDBNull(sqlReaderTPForms("PrintYtoDDetailsInPayslip")) = True, 0, sqlReaderTPForms("PrintYtoDDetailsInPayslip")) = 1, True, False)
                blnEmployePwdForAttendance = IIf(IIf(IsDBNull(sqlReaderTPForms("EmpAttendancePwd")) = True, 0, sqlReaderTPForms("EmpAttendancePwd")) = 1, True, False)
                blnAlwaysClubLeaveAgainstHolidayOrWeekDayOff = IIf(IsDBNull(sqlReaderTPForms("AllClubbingOfLeave")) = True, False, sqlReaderTPForms("AllClubbingOfLeave"))
                blnUse24HrsFormat = IIf(IsDBNull(sqlReaderTPForms("Use24hrsFormat")) = True, False, sqlReaderTPForms("Use24hrsFormat"))
                blnAlwaysSortEmployeeByCode = IIf(IsDBNull(sqlReaderTPForms("AlwaysLoadEmployeeOrderByCode")) = True, False, sqlReaderTPForms("AlwaysLoadEmployeeOrderByCode"))
                strPayslipInstructions = IIf(IsDBNull(sqlReaderTPForms("PayslipInstructions")) = True, "", sqlReaderTPForms("PayslipInstructions"))
                ' A NULL font name or size falls back to "Arial" and "10", and the size is kept as
                ' text. When no row exists, both stay Nothing from the reset.
                strPaySlipFontName = IIf(IsDBNull(sqlReaderTPForms("PaySlipFont")) = True, "Arial", sqlReaderTPForms("PaySlipFont"))
                strPayslipFontSize = IIf(IsDBNull(sqlReaderTPForms("FontSize")) = True, "10", sqlReaderTPForms("FontSize"))
                blnUseEmployeeIDAsExternalAttendanceSystemID = IIf(IsDBNull(sqlReaderTPForms("UseEmployeeIDasEmpAttendanceID")) = True, False, sqlReaderTPForms("UseEmployeeIDasEmpAttendanceID"))
                blnHourlyBasisManualAttendanceRegister = IIf(IsDBNull(sqlReaderTPForms("UseHourlyBasisManualAttendanceRegister")) = True, False, sqlReaderTPForms("UseHourlyBasisManualAttendanceRegister"))
                blnIgnoreFractionalPartOfWorkinhHrs = IIf(IsDBNull(sqlReaderTPForms("IgnoreFractionalPartofWorkingHr")) = True, False, sqlReaderTPForms("IgnoreFractionalPartofWorkingHr"))
                blnAlwaysRoundAllAllowances = IIf(IsDBNull(sqlReaderTPForms("RoundAllowances")) = True, False, sqlReaderTPForms("RoundAllowances"))
                blnShowPaidHolidaysColumn = IIf(IsDBNull(sqlReaderTPForms("ShowPaidHolidaysCol")) = True, False, sqlReaderTPForms("ShowPaidHolidaysCol"))
                blnShowLayOffColumn = IIf(IsDBNull(sqlReaderTPForms("ShowLayOffCol")) = True, False, sqlReaderTPForms("ShowLayOffCol"))
                blnAutoLoadWeekDayOff = IIf(IsDBNull(sqlReaderTPForms("AutoLoadWeekDayOff")) = True, False, sqlReaderTPForms("AutoLoadWeekDayOff"))
                blnAlwaysConsiderOvertimeInDays = IIf(IsDBNull(sqlReaderTPForms("AlwaysConsiderOvertimeInDays")) = True, False, sqlReaderTPForms("AlwaysConsiderOvertimeInDays"))
                blnUseSingleColumnForOtherSpecifiedItems = IIf(IsDBNull(sqlReaderTPForms("UseSingleColumnForOtherSpecifiedItems")) = True, False, sqlReaderTPForms("UseSingleColumnForOtherSpecifiedItems"))
                blnAlwaysCalculateSalaryForFixedDays = IIf(IsDBNull(sqlReaderTPForms("AlwaysCalculateFixedDaysSalary")) = True, False, sqlReaderTPForms("AlwaysCalculateFixedDaysSalary"))
                dblFixedSalaryDays = IIf(IsDBNull(sqlReaderTPForms("FixedSalaryDays")) = True, 26, sqlReaderTPForms("FixedSalaryDays"))
                blnAlwaysComputePFOnDaysInMonth = IIf(IsDBNull(sqlReaderTPForms("AlwaysComputePfOnDaysInaMonth")) = True, False, sqlReaderTPForms("AlwaysComputePfOnDaysInaMonth"))
                blnAlwaysComputeESICOnDaysInMonth = IIf(IsDBNull(sqlReaderTPForms("AlwaysComputeESICOnDaysInaMonth")) = True, False, sqlReaderTPForms("AlwaysComputeESICOnDaysInaMonth"))
                blnExcludeWeeklyOffAttendance = IIf(IsDBNull(sqlReaderTPForms("ExcludeWeedayOffAttendance")) = True, False, sqlReaderTPForms("ExcludeWeedayOffAttendance"))
                blnUseEmployeeWiseLeaveStructure = IIf(IsDBNull(sqlReaderTPForms("UseEmployeeWiseLeaveStructure")) = True, False, sqlReaderTPForms("UseEmployeeWiseLeaveStructure"))
                blnUseMultipleInstanceAttendanceRegister = IIf(IsDBNull(sqlReaderTPForms("UseMultipleInstanceAttRegister")) = True, False, sqlReaderTPForms("UseMultipleInstanceAttRegister"))
                blnExcludeBreakTimeFromDailyAttendance = IIf(IsDBNull(sqlReaderTPForms("ExcludeBreakTimeFromDailyAttendance")) = True, False, sqlReaderTPForms("ExcludeBreakTimeFromDailyAttendance"))
                blnShowLeaveSummaryInDefaultPaySlip = IIf(IsDBNull(sqlReaderTPForms("ShowLeaveSummaryInPayslip")) = True, False, sqlReaderTPForms("ShowLeaveSummaryInPayslip"))
                blnDoNotShowBonusColumnInPaymentDetails = IIf(IsDBNull(sqlReaderTPForms("DoNotShowBonusColumn")) = True, False, sqlReaderTPForms("DoNotShowBonusColumn"))
                blnAlwaysShowAllandDedEveniftheyareZero = IIf(IsDBNull(sqlReaderTPForms("ShowAllAllandDed")) = True, False, sqlReaderTPForms("ShowAllAllandDed"))
                blnShowAdvanceSummaryInPaySlip = IIf(IsDBNull(sqlReaderTPForms("ShowAdvanceSummary")) = True, False, sqlReaderTPForms("ShowAdvanceSummary"))
                blnUseStatewisePFandESICDetails = IIf(IsDBNull(sqlReaderTPForms("UseStatewisePFAndESICRegDetails")) = True, False, sqlReaderTPForms("UseStatewisePFAndESICRegDetails"))
                blnSortEmployeeBySrNo = IIf(IsDBNull(sqlReaderTPForms("SortEmployeeBySrNo")) = True, False, sqlReaderTPForms("SortEmployeeBySrNo"))
                blnConsiderLeavesDeductionAsPerLastMonthPayScale = IIf(IsDBNull(sqlReaderTPForms("AlwaysConsiderLeavesDeductionAsPerLastMonthPay")) = True, False, sqlReaderTPForms("AlwaysConsiderLeavesDeductionAsPerLastMonthPay"))
                blnUseCalendarYearForLeaveManagement = IIf(IsDBNull(sqlReaderTPForms("UseCalendarYearForLeaveStructure")) = True, False, sqlReaderTPForms("UseCalendarYearForLeaveStructure"))
                blnAdjustPaidLeaveInNextYear = IIf(IsDBNull(sqlReaderTPForms("AdjustLeaveInNextYear")) = True, False, sqlReaderTPForms("AdjustLeaveInNextYear"))
                blnPTIn6MonForTamilnadu = IIf(IsDBNull(sqlReaderTPForms("DeductPTIn6MonForTamilnadu")) = True, False, sqlReaderTPForms("DeductPTIn6MonForTamilnadu"))
                blnShowOvertimeColumn = IIf(IsDBNull(sqlReaderTPForms("ShowOvertimeColumn")) = True, False, sqlReaderTPForms("ShowOvertimeColumn"))
                SpecialCommissionApplicable = IIf(IsDBNull(sqlReaderTPForms("ShowCommissionColumn")) = True, False, sqlReaderTPForms("ShowCommissionColumn"))
                AlwaysGiveFixedAmountAllowance = IIf(IsDBNull(sqlReaderTPForms("AlwaysGiveFixedAllowance")) = True, False, sqlReaderTPForms("AlwaysGiveFixedAllowance"))
                SpecialDeductionApplicable = IIf(IsDBNull(sqlReaderTPForms("ShowSpecialDeductionColumn")) = True, False, sqlReaderTPForms("ShowSpecialDeductionColumn"))
                strSpecialAll = IIf(IsDBNull(sqlReaderTPForms("SpecialAllowanceDescription")) = True, "", sqlReaderTPForms("SpecialAllowanceDescription"))
                strSpecialDeduction = IIf(IsDBNull(sqlReaderTPForms("SpecialDeductionDescription")) = True, "", sqlReaderTPForms("SpecialDeductionDescription"))
                ' Blank or whitespace-only captions get fallback text: SpecialDeductionDescription
                ' becomes "Special Deduction" and SpecialAllowanceDescription becomes
                ' "Commission". These fallbacks apply only when a row is read, so with no row both
                ' stay "".
                If Trim(strSpecialDeduction) = "" Then
                    strSpecialDeduction = "Special Deduction"
                End If
                If Trim(strSpecialAll) = "" Then
                    strSpecialAll = "Commission"
                End If
                ' The stored number is taken as is, and NULL gives 0, the same as the reset.
                FormulaDefinitionParameter = IIf(IsDBNull(sqlReaderTPForms("OptionforFormulaDefinition")) = True, 0, sqlReaderTPForms("OptionforFormulaDefinition"))
                AlwaysEmailCustomizePayslip = IIf(IsDBNull(sqlReaderTPForms("AlwaysEmailCustomizPayslip")) = True, False, sqlReaderTPForms("AlwaysEmailCustomizPayslip"))
                blnConsiderOTInPFPTESIC = IIf(IsDBNull(sqlReaderTPForms("ConsiderOTINPFPTESICCalculation")) = True, False, sqlReaderTPForms("ConsiderOTINPFPTESICCalculation"))
                blnRoundAllowanceInPayscale = IIf(IsDBNull(sqlReaderTPForms("RoundAllowanceInPayscale")) = True, False, sqlReaderTPForms("RoundAllowanceInPayscale"))
                blnAlwaysRoundESICToNextDigit = IIf(IsDBNull(sqlReaderTPForms("AlwaysRoundESICFundToNextDigit")) = True, False, sqlReaderTPForms("AlwaysRoundESICFundToNextDigit"))
                blnComputePTOnAddEarning = IIf(IsDBNull(sqlReaderTPForms("ComputePTOnAddEarning")) = True, True, sqlReaderTPForms("ComputePTOnAddEarning"))
                ' A NULL in ShowMonthDay gives True, while the reset value is False. So a row with
                ' NULL turns the option on, but a missing row leaves it off.
                blnShowMonthDayAsSalaryCalculationDayInSalaryStructure = IIf(IsDBNull(sqlReaderTPForms("ShowMonthDay")) = True, True, sqlReaderTPForms("ShowMonthDay"))
                blnAutoDownloadAttendanceLog = IIf(IsDBNull(sqlReaderTPForms("AutoDownloadAttendanceLog")) = True, False, sqlReaderTPForms("AutoDownloadAttendanceLog"))
                ' The overtime working hours are read only when the first table in
                ' FeaturesCollection has a row whose FeatureID equals the encrypted text of "14",
                ' so the key is encrypted before the Select compares it. Val then parses the
                ' leading number of the text: "8.5" gives 8.5, and NULL (turned into "") gives 0.
                ' Without that feature row, dblOTRateWorkingHour keeps 0 from the reset.
                If FeaturesCollection.Tables(0).Select("FeatureID='" + EncryptString(14.ToString) + "'").Length > 0 Then dblOTRateWorkingHour = Val(IIf(IsDBNull(sqlReaderTPForms("WorkingHourForOTRate")) = True, "", sqlReaderTPForms("WorkingHourForOTRate")))
                ' The check box visibility follows the option and is set again for each row read,
                ' so the last row decides it.
                If blnAutoDownloadAttendanceLog = True Then
                    chkAutoDownloadAttendance.Visible = True
                Else
                    chkAutoDownloadAttendance.Visible = False
                End If
                blnAlwaysLoadSalTDSTransactionAsPerSalMonth = IIf(IsDBNull(sqlReaderTPForms("AlwaysLoadSalTDSTransactionAsPerSalMonth")) = True, False, sqlReaderTPForms("AlwaysLoadSalTDSTransactionAsPerSalMonth"))
                blnEmailPassProtSalSlip = IIf(IsDBNull(sqlReaderTPForms("EmailPaySlipPassProtect")) = True, False, sqlReaderTPForms("EmailPaySlipPassProtect"))
                blnHourlyAttendanceRegister = IIf(IsDBNull(sqlReaderTPForms("UseHourlyAttendenceRegister")) = True, False, sqlReaderTPForms("UseHourlyAttendenceRegister"))
                blnDoNotShowTDSDetails = IIf(IsDBNull(sqlReaderTPForms("DoNotShowTDSDetailsInDefaultPayslip")) = True, False, sqlReaderTPForms("DoNotShowTDSDetailsInDefaultPayslip"))
                blnAlwaysCalculateLWF = IIf(IsDBNull(sqlReaderTPForms("AlwaysCalculateLWF")) = True, False, sqlReaderTPForms("AlwaysCalculateLWF"))
                blnConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime = IIf(IsDBNull(sqlReaderTPForms("ConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime")) = True, False, sqlReaderTPForms("ConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime"))
                blnDoNotDeductTDSForAllEmployee = IIf(IsDBNull(sqlReaderTPForms("DoNotDeductTDSForAllEmployee")) = True, False, sqlReaderTPForms("DoNotDeductTDSForAllEmployee"))
            End While
        End If
        ' Closes the reader after a normal loop. The second Close at ExitHere then has no effect,
        ' because closing an already closed SqlDataReader does nothing, and it lets the error path
        ' share the same cleanup.
        sqlReaderTPForms.Close()
ExitHere:
        ' Both the normal path and the error path pass through here, clearing the form-level SQL
        ' text and command.
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Exit Sub
ErrHandler:
        ' The error is logged under "frmAI - LoadOptions", then Resume ExitHere clears it and runs
        ' the cleanup. The caller therefore never sees an exception and cannot tell that the
        ' options were only partly loaded.
        LogError(Err.Description, "frmAI - LoadOptions", True)
        Resume ExitHere
    End Sub

End Class
