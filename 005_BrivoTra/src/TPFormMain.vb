' Declares the program's shared state as Public module fields. Module members are implicitly
' Shared and visible across the project, so values reach forms and computations through these
' fields rather than through parameters. The fields fall into groups: license and installation
' settings, feature and payroll switches, one assessee number per form, a shared SqlConnection
' with its readers and commands, arrays and totals used in salary and tax calculations, and
' Crystal report instances. No field here has an initializer. Each one holds its type's default
' (False, 0, Nothing, or the minimum Date) until some code assigns it, so a reader that runs
' before that assignment sees the default.
Imports BrivoTra.TaxPro_Classes
Imports FarPoint.Win.Spread
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Module TPFormMain

    ''' <summary>
    ''' A Date field with no initializer holds DateTime.MinValue (1 January 0001). A comparison
    ''' against today made before assignment therefore treats the last check as lying far in the
    ''' past.
    ''' </summary>
    Public dtLastLicenseCheckDate As Date
    Public IsDatabaseCloudHosted As Boolean
    ''' <summary>
    ''' While unassigned it also holds the minimum date, so any test of whether the current date
    ''' falls before it is False.
    ''' </summary>
    Public LicenseValidUpto As Date
    Public IsLicenseBlocked As Boolean
    Public IsLicenseMultiuser As Boolean
    ''' <summary>
    ''' String fields default to Nothing, not an empty string. VB's = operator treats Nothing as
    ''' equal to "", but calling a member such as Length on Nothing throws NullReferenceException.
    ''' </summary>
    Public LicenseSiteKeyComputerName As String

    ''' <summary>
    ''' The switches in this group are plain Booleans. Each reads as False until settings are
    ''' assigned, so code that checks them earlier sees every option switched off.
    ''' </summary>
    Public blnConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime As Boolean
    Public blnEmployeeIndexCustomizationVeltetra As Boolean
    Public blnPaidLeaveCustomizationLWCOALOD As Boolean
    Public blnCustomizePayslipVeltetra As Boolean
    Public blnImportAttendanceAndPaidLeaveFromExcel As Boolean
    Public blnImportVariableAllowanceAndDeductionFromExcel As Boolean
    Public blnDoNotRoundAllowanceAndDeductionOnlyRoundNetPayable As Boolean
    ''' <summary>
    ''' Declared Long. In arithmetic with the Integer fields around it, the result widens to Long.
    ''' </summary>
    Public ln27ANoOfBatches As Long

    Public blnCalculateOTAsPerShiftRule As Boolean
    Public intPayslipAuthMode As Integer
    Public blnAlwaysLoadSalTDSTransactionAsPerSalMonth As Boolean
    Public intAttendancePaymentMonthIndex As Integer
    Public dblOTRateWorkingHour As Double
    Public blnAttendanceMachineConnected As Boolean
    Public blnAutoAttendanceCheck As Boolean
    Public blnAutoDownloadAttendanceLog As Boolean
    ''' <summary>
    ''' Short holds -32768 to 32767. With VB's default overflow checking, assigning a value outside
    ''' that range throws OverflowException.
    ''' </summary>
    Public intPayslipPageBreak As Short

    ''' <summary>
    ''' Report fields hold Nothing until an instance is created and assigned. Being module-level, an
    ''' assigned instance stays reachable and is reused until it is replaced.
    ''' </summary>
    Public crForm16AFY10 As FormNo16AFY10
    Public crChallanMTR6 As ChalanMTR1
    Public crAndrPradForm As Form5AndhraPradesh
    Public intSQLServerType As Integer
    Public intAuthenticationMode As Integer
    Public blnLANInstallation As Boolean

    ''' <summary>
    ''' Integer and Boolean installation settings. They read as 0 and False until assigned.
    ''' </summary>
    Public intInstallationType As Integer
    Public blnUpdateTPEnterPrize As Boolean
    Public blnFormProcessed As Boolean
    Public blnExtendDemo As Boolean
    Public blnImportLicenseFile As Boolean
    Public MaxHeight As Integer
    Public MaxWidth As Integer
    Public FLeft As Integer
    Public FTop As Integer
    Public blnDonotUseAnyTheme As Boolean
    Public blnUseDefaultScheme As Boolean
    Public blnImportAttendanceforPayrollModule As Boolean
    Public blnPerformESICComputation As Boolean
    Public blnPerformPFComputation As Boolean
    Public SpecialDeductionApplicable As Boolean
    Public SpecialCommissionApplicable As Boolean
    Public AlwaysGiveFixedAmountAllowance As Boolean
    Public intWeekstartFrom As Integer
    ''' <summary>
    ''' Search text and the row and column fields below are separate values. Setting one does not
    ''' update the others.
    ''' </summary>
    Public TPSEARCHTEXT As String

    Public TPSearchCol As Integer
    Public TPSearchRow As Integer
    Public PayrollAttendanceActivated As Boolean
    Public blnCancelprinting As Boolean
    Public blnPrintOnCompanysFixedFormat As Boolean
    ''' <summary>
    ''' Typed by CERTIFICATEREGISTER, so only values of that type can be assigned without
    ''' conversion.
    ''' </summary>
    Public intCertificateRegister As CERTIFICATEREGISTER


    ''' <summary>
    ''' Const strings are compiled into every place that uses them, so changing one takes effect
    ''' only after rebuilding. Because they are strings, any ordering between FVUVersion and
    ''' FVUVersion_old done with string comparison goes character by character, not by numeric
    ''' value.
    ''' </summary>
    Public Const FVUVersion As String = "6.0"
    Public Const FVUVersion_old As String = "2.156"
    Public Const FVULevel As String = "0"
    Public Const FVUPaperReturn As String = "0"
    Public DeleteSecurity As Boolean
    ''' <summary>
    ''' Holds Nothing until assigned. Comparing it with = against an entered empty string returns
    ''' True in that state.
    ''' </summary>
    Public AssesseeDeletionPassword As String
    Public ExitWithoutDeletion As Boolean

    ''' <summary>
    ''' Session Booleans start False. Until login code sets them, no successful login, read-only
    ''' state, admin level, logout or user switch is recorded.
    ''' </summary>
    Public blnSucceccfulLogin As Boolean
    Public blnReadOnly As Boolean
    Public blnAdminLevel As Boolean
    Public blnLogout As Boolean
    Public blnSwitchUser As Boolean


    ''' <summary>
    ''' Holds Nothing until query text is assigned.
    ''' </summary>
    Public strETransferQuery As String
    Public blnFullandFinalReportFromAttendance As Boolean
    Public AccessStatus As Integer
    Public CheckCustomizeParametersForAllowanceEvaluation As Boolean

    ''' <summary>
    ''' One Boolean per module, all False by default. Each is independent, so enabling one does not
    ''' enable any other.
    ''' </summary>
    Public blnIncomeTaxModule As Boolean
    Public blnTDSCorporateModule As Boolean
    Public blnPayRollModule As Boolean
    Public blnAttendanceModule As Boolean
    Public blnSalaryTDSModule As Boolean
    Public blnServiceTaxModule As Boolean
    Public blnShowSalaryTDS As Boolean
    Public blnHRModule As Boolean

    ' whether premium or standard version of TaxPRo
    Public blnStandardVersion As Boolean
    ''' <summary>
    ''' Independent of blnStandardVersion. Both can be False, or both True, unless the assigning
    ''' code keeps them exclusive.
    ''' </summary>
    Public blnPremiumVersion As Boolean
    Public TrialVersionExpired As Boolean
    Public DemoExtendedPreviously As Boolean
    Public intFormType As Integer
    ''' <summary>
    ''' Integer selectors with default 0.
    ''' </summary>
    Public intEntpMessageType As Integer
    'global declarations
    Public SelectedBulkForm As Integer
    ''' <summary>
    ''' One connection object shared by every caller that uses this field. Its open or closed state
    ''' is seen by all of them, and it is Nothing until created.
    ''' </summary>
    Public conn As SqlConnection
    ''' <summary>
    ''' An open SqlDataReader keeps its connection busy until the reader is closed. Unless multiple
    ''' active result sets are enabled, another command on the same connection fails while any
    ''' reader held here remains open.
    ''' </summary>
    Public SqlReader27A As SqlDataReader
    Public SqlReader27B As SqlDataReader
    Public SqlReader27C As SqlDataReader
    ''' <summary>
    ''' Commands are stored beside their readers. A command's reader stays valid only while that
    ''' command's connection stays open.
    ''' </summary>
    Public sqlCmd27B As SqlCommand
    Public SqlCmd27C As SqlCommand
    Public SqlCms27E As SqlCommand
    Public SqlReader27E As SqlDataReader
    Public SqlCmd27D As SqlCommand
    Public SqlReader27D As SqlDataReader
    Public SqlReaderChallan282 As SqlDataReader
    Public SqlCmdChallan283 As SqlCommand
    Public SqlReaderChallan283 As SqlDataReader
    Public SqlCmdForm29B As SqlCommand
    Public SqlReaderForm29B As SqlDataReader
    Public sqlReaderTPForms As SqlDataReader
    Public blnGenerateCertificate As Boolean
    ''' <summary>
    ''' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards. If the
    ''' connection was already open, Fill leaves it open.
    ''' </summary>
    Public adPAN As SqlDataAdapter
    Public Surrendered As Boolean
    Public blnForm3CDNew As Boolean
    Public LIC As Boolean
    ''' <summary>
    ''' Long counter with default 0.
    ''' </summary>
    Public lnLineNumber As Long

    ''' <summary>
    ''' One assessee-number slot per form. Assigning one leaves the others unchanged, and each reads
    ''' 0 until set.
    ''' </summary>
    Public intAssesseeno27A As Integer
    Public intAssesseeno27B As Integer
    Public intAssesseeno27C As Integer
    Public intAssesseeno27D As Integer
    Public intAssesseno27E As Integer
    Public intForm15GAssesseeNo As Integer
    ''' <summary>
    ''' Declared Long, unlike the Integer slots around it.
    ''' </summary>
    Public intForm27QAssesseeNo As Long
    Public intChallan280AssesseeNo As Integer
    Public intChallan281AssesseeNo As Integer
    Public intChallan282AssesseeNo As Integer
    Public intChallan283Assesseeno As Integer
    Public intForm29BAssesseeNo As Integer
    Public intPlPrepared As Integer             '1=yes,2=no
    Public intAcpolicyFollwed As Integer            '1=yes,2=no,3=n.a.
    Public intAssesseeNoForm2D As Integer
    Public intAssesseeNo35 As Integer
    Public intAssesseeNo36 As Integer
    Public intFrom3CAAssesseeNo As Integer
    Public intForm3CBAssesseeNo As Integer
    Public intForm49AAssesseeNo As Integer
    Public intForm49BAssesseeNo As Integer
    Public intForm61AAssesseeNo As Integer
    Public intForm16Corporate As Integer
    Public intForm16AAAssesseeNo As Integer
    Public intform16AssesseeNo As Integer
    Public intForm24QAssesseeNo As Integer
    Public intChallanForEPFAssesseeNo As Integer
    Public intForm12AAssesseeno As Integer
    Public intForm10AssesseeNo As Integer
    Public strTANApplicantname As String
    Public strFVUFileName As String
    ''' <summary>
    ''' Tick selectors stored as Integers, not Booleans. All read 0 until assigned.
    ''' </summary>
    Public intCentralGovtTick As Integer
    Public intStatuttoryTick As Integer
    Public intCompanyTick As Integer
    Public intBrDivisionTick As Integer
    Public intIndividualTick As Integer
    Public intbrIndividualTick As Integer
    Public intNatinalityTick As Integer
    ''' <summary>
    ''' Amount fields declared Long, so fractional values assigned to them are rounded on
    ''' conversion.
    ''' </summary>
    Public lnTotalPayment As Long
    Public lnTaxPartDigits As Long
    Public lnReminderTax As Long
    Public intForm26QAssesseeNo As Integer
    Public lnBatchNo As Long
    ''' <summary>
    ''' Declared Integer even though the ln prefix marks Long fields elsewhere in this module.
    ''' </summary>
    Public lnChallanSeqNumber As Integer
    ''' <summary>
    ''' These Booleans start False and are not reset here. Any code that sets one must clear it
    ''' again before unrelated work reads it.
    ''' </summary>
    Public blnDontChangeDeductorMasterInfo As Boolean
    Public blnDontChangeEmployeemasterInfo As Boolean
    Public blnDontChangeDeducteeMasterInfo As Boolean
    Public blnDonthChangeOtherClientInfo As Boolean
    Public blnNewDeductee As Boolean
    ''' <summary>
    ''' Integer with default 0 until a quarter is assigned.
    ''' </summary>
    Public intQuarter As Integer
    Public blnITApplicationOpen As Boolean
    Public blnCopyStructureFromHeadOffice As Boolean
    Public blnNewDeductor As Boolean
    Public blnStructureAbsent As Boolean
    Public blnDeductorPresent As Boolean
    '----------------------------------------------------------------------------------
    '------------------------ Payroll declaration start here --------------------'
    ' date: 14-dec-04

    Public EmpCheQueInfo() As EmployeeCheck
    ''' <summary>
    ''' Counts are kept apart from array lengths. The arrays are Nothing until ReDim, and ReDim
    ''' Preserve is needed to grow one without losing its existing elements.
    ''' </summary>
    Public intCheckCount As Integer
    Public blnForm27AFromTDS As Boolean
    Public intSelectedAY As Integer

    ' employee id declaration
    Public intEmpIDCount As Integer
    ''' <summary>
    ''' Two separate arrays of EmpID. Filling one leaves the other untouched, and both are Nothing
    ''' until dimensioned.
    ''' </summary>
    Public lnEmpIDCollection() As EmpID
    Public lnEmpIDCollectionSalTDS() As EmpID

    '----------- Leave vaiables declaration for payroll -------------------------'
    Public strLeaves() As String            ' leaves type
    ''' <summary>
    ''' Nothing until dimensioned. Reading Length or indexing it before ReDim throws
    ''' NullReferenceException.
    ''' </summary>
    Public strCarryForward() As String

    Public EmpLeavesOpeningBalance() As LeaveOpeningBalance

    ''' <summary>
    ''' A single value, not an array like the leave fields around it, so each assignment replaces
    ''' the previous one.
    ''' </summary>
    Public EmpLeavesUtilised As LeavesUtilised
    Public intLeavesUtiledCount As Integer
    Public intLeavesCount As Integer


    '---------------- Variable delcaration for generating Form16 For TDS part ----------'
    ' date : 15-dec-04

    Public EmpForm16TDS() As Form16TDS
    '------------------------------------- End -----------------------------------------'

    Public EmpSalary16() As Salary16
    Public blnPayslipsGenerated As Boolean
    ''' <summary>
    ''' Elements created by ReDim start False. A freshly sized array therefore marks every employee
    ''' as not generated.
    ''' </summary>
    Public EmpPayslipGenerated() As Boolean

    '----------------------- monthly slip declaration ---------------------------------'

    Public EmpMonthlySlipBasicDetails() As MonthlySlipBasicDetails

    Public EmpMonthlySlipIncomeDetails() As MonthlySlipIncomeDetails
    ' to identify the currently used form
    Public frmForm As Object
    Public intSalarySummaryEmployeeId As Integer
    ''' <summary>
    ''' A DataSet field is Nothing until an instance is created.
    ''' </summary>
    Public sqlDsExemptionDetails As DataSet
    'Not used in this verion---------------------
    '' exemption information 
    Public lnExemptRate As Long
    Public lnExemptAmount As Long
    Public intExemptable As Integer     ' if lnExempatable=1 then employee is exemptable
    'End Not used in this verion ------------------------------'
    Public intESICApplicable As Integer ' yes=1 No=2

    ' variable to hold the deductee detail table record number 
    Public lnDeducteeDetailRecordNo As Long
    ' variabvle to hold the record no of the challan table 
    Public lnChallanRecordNo As Long

    Public int3cdFormAssesseeNo As Integer


    ''' <summary>
    ''' Typed by License_Type. The client and server Booleans below are independent of it and of
    ''' each other.
    ''' </summary>
    Public LicenseType As License_Type
    Public blnClientVer As Boolean
    Public blnServerVer As Boolean

    ''' <summary>
    ''' Color is a structure, so this field is never Nothing. Its default is Color.Empty.
    ''' </summary>
    Public strColor As Color
    Public blnUpdate As Boolean


    ''' <summary>
    ''' More per-form assessee slots. All are Integer except intForm2FAssesseeNo, which is Long.
    ''' </summary>
    Public int27EFormAssesseeNo As Integer
    Public int27DFormAssesseeNo As Integer
    Public int34FormAssesseeNo As Integer
    Public int10GFormAssesseeNo As Integer
    Public intForm13AssesseeNo As Integer
    Public intForm15HAssesseeNo As Integer
    Public intForm15IAssesseeNo As Integer
    Public intForm15JAssesseeNo As Integer
    Public intForm2AssesseeNo As Integer
    Public intForm3AssesseeNo As Integer
    Public intForm1AssesseeNo As Integer
    Public intForm2EAssesseeNo As Integer
    Public intForm2FAssesseeNo As Long
    Public intForm16AAssesseeNo As Integer
    Public intForm12BAAssesseeNo As Integer
    Public intForm10IAssesseeNo As Integer
    Public intRegOfFirmAssesseeNo As Integer
    Public intLetterOfAuthAssesseeNo As Integer
    Public intForm28AAssesseeNo As Integer
    Public intForm26QAAssesseeNo As Integer
    Public intForm26QAAAssesseeNo As Integer
    Public intNewpanAssesseeNo As Integer
    Public intTanAssesseeNo As Integer
    Public intForm15AssesseeNo As Integer
    Public intDeductionNo As Integer
    'Correction in Form24Q-----------------------
    Public bln24QDeductorDetails As Boolean
    ''' <summary>
    ''' The Form24Q correction Booleans and counters start at False and 0, and nothing here resets
    ''' them between returns. Code starting another correction has to clear them itself.
    ''' </summary>
    Public bln24QChallanDetails As Boolean
    Public bln24QTDSDetails As Boolean
    Public bln24QChallanAdded As Boolean
    Public int24QBatchRecord As Integer
    Public int24QChallanAdded As Integer
    Public int24QSalaryCorrected As Integer
    Public int24QChallanCorrected As Integer
    Public bln24QSalaryDetail As Boolean
    Public bln24QPanSalaryDetail As Boolean
    Public int24QSalaryRecord As Integer
    Public int24QSalaryRecord1 As Integer
    Public int24QNoOfCorrectedDeductee As Integer
    Public int24QNoOfChallanForCorrectedDeductee As Integer
    Public int24QNoOfChallanForPanUpdate As Integer
    Public blnFillFromAssesseeInfo As Boolean
    Public blnFillFromPrevQuarter As Boolean
    ''' <summary>
    ''' Holds a SpreadView value, not an Integer, despite the int prefix.
    ''' </summary>
    Public intSprView As SpreadView

    ''' <summary>
    ''' ID and assessee-number pairs for deductor, employee and deductee. Each pair is assigned
    ''' separately.
    ''' </summary>
    Public intDeductorId As Integer
    Public intEmployeeId As Integer
    Public intDeducteeId As Integer
    Public intDeductorAssesseeNo As Integer
    Public intDeducteeAssesseeNo As Integer
    Public intEmployeeAssesseeNo As Integer

    ''' <summary>
    ''' Declared Long despite the int prefix, so totals beyond Integer range fit.
    ''' </summary>
    Public intTotalotherIncome As Long
    Public intTotalOtherDeduction As Long
    ' variable stroes the row span information, 
    Public TotalRowSpan() As Integer            ' how many row a column of cell occcupies accross the spread sheet
    'loan installment details

    'to store all loan details like principle and interest amount
    Public dblLoanInstallment As Double
    ''' <summary>
    ''' Doubles are binary floating point. An amount like 0.1 is not stored exactly, so sums can
    ''' carry tiny fractions until rounded.
    ''' </summary>
    Public dblHousingLoanPrinciple As Double
    Public dblHousingLoanInterest As Double

    ''' <summary>
    ''' Working-day and salary figures are Doubles. Dividing by a zero Double yields Infinity or NaN
    ''' rather than throwing an exception.
    ''' </summary>
    Public dblSalaryEarnings As Double
    Public dblNetSalary As Double
    Public dblTotalWorkingDays As Double
    Public dblActualWorkingDays As Double
    Public dblNoOfShift As Double
    Public dblAdvanceTaken As Double
    Public dblSalaryAfterDeduction As Double
    Public intPaymentMode As Integer

    ''' <summary>
    ''' Nothing until ReDim sizes it for the installments being processed.
    ''' </summary>
    Public EmployeeLoanInstallment() As LoanInstallmentDetails

    ' form A to T
    Public intFormAAssesseeNo As Integer
    Public intFormBAssesseeNo As Integer
    Public intFormCAssesseeNo As Integer
    Public intFormDAssesseeNo As Integer
    Public intFormEAssesseeNo As Integer
    Public intFormFAssesseeNo As Integer
    Public intFormGAssesseeNo As Integer
    Public intFormHAssesseeNo As Integer
    Public intFormIAssesseeNo As Integer
    Public intFormJAssesseeNo As Integer
    Public intFormKAssesseeNo As Integer
    Public intFormLAssesseeNo As Integer
    Public intFormMAssesseeNo As Integer
    Public intFormNAssesseeNo As Integer
    Public intFormOAssesseeNo As Integer
    Public intFormPAssesseeNo As Integer
    Public intFormQAssesseeNo As Integer
    Public intFormRAssesseeNo As Integer
    Public intFormSAssesseeNo As Integer
    Public intFormTAssesseeNo As Integer


    '---------------------
    ' common variable for payroll grid
    Public intNomineeId As Integer


    ''' <summary>
    ''' Typed as the Crystal Reports ReportClass base, so it can hold any report object derived from
    ''' that class.
    ''' </summary>
    Public FormToPrint As CrystalDecisions.CrystalReports.Engine.ReportClass

    ' Variables used in the pf masters
    Public EmployeeESICDetails As EmployeeESICMasterDetails
    Public ESICMasterDetailsTable As ESICMaster
    Public PFMasterDetailTable As PFMaster
    ''' <summary>
    ''' These are Long fields. An implicit conversion from a Double computation rounds half to even:
    ''' 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Public lnPF As Long
    Public lnVPF As Long
    ''' <summary>
    ''' The bases stay Double while the resulting amounts below are Long, so rounding happens when a
    ''' result is stored.
    ''' </summary>
    Public dblAmountOnWhichPFToBeCalculated As Double
    Public dblAmountOnWhichVPFToBeCalculated As Double
    Public lnVPFAmount As Long
    Public lnVPFRate As Long
    Public lnESICFund As Long
    Public lnGrossSalaryForESIC As Long

    ' slab count is used to store the profession tax master slab range information
    Public intSlabCount As Integer
    Public intFormProfessionTaxAssesseeNo As Integer
    ' variable holds the information regarding the employee information that has been referred from 
    ' the employee master
    Public intEmployeeNo As Integer
    ' the below public variable are used for the purpose of TDS allocation to different TDS heads 
    ' for salary head
    Public EmployeeTDSDetails As EmpTDSDetails
    ''' <summary>
    ''' Holds Integers despite the str prefix.
    ''' </summary>
    Public strTDSType() As Integer
    ''' <summary>
    ''' Separate arrays, each with its own length. Each must be dimensioned before it is indexed.
    ''' </summary>
    Public dblActualTDS() As Double
    Public dblTDSDeducted() As Double
    Public dblTaxableAmount() As Double
    Public lnSurcharge As Long
    Public lnEducationCess As Long
    Public blnSurchargeApplicable As Boolean
    Public intStartMonth As Integer
    Public intEndingMonth As Integer
    Public intTDSTYPE As Integer
    Public lnTotalSalary As Long
    Public intSalaryHeadCount As Integer
    ''' <summary>
    ''' A Double here, while the totals to be deducted below are Long. Storing this value into them
    ''' rounds as described above.
    ''' </summary>
    Public dblTDSonTotalSalary As Double
    Public lnTotalTDSTobeDeducted As Long
    Public lnMonthlyTDSTobeDeducted As Long
    Public intMonthForWhichTDSTobeDeducted As Integer
    Public lnTDSDeducted As Long
    Public intMonthForWhichTDSDeducted As Integer
    Public Form24QTDSDetails As TDSDetails

    ' salary annexure details ( not used now )
    Public Form24QSalaryAnnexure() As SalaryAnnexure
    ''' <summary>
    ''' Boolean default False until assigned.
    ''' </summary>
    Public blnHideTanBarcode As Boolean

    ''' <summary>
    ''' These options are Integers rather than Booleans and read 0 until assigned.
    ''' </summary>
    Public intEstablishmentAddr As Integer
    Public intPopulateDeductorCommunicationAddr As Integer
    Public intAutoGenerateEmployeeID As Integer
    Public intComputeTDSOnEstimateBasis As Integer
    Public intComputeTDSOnYtoDBasis As Integer

    ''' <summary>
    ''' Payroll and payslip behaviour switches. Each reads False until settings are loaded, so the
    ''' off behaviour applies before then.
    ''' </summary>
    Public blnPrintYtoDDetailsInPayslip As Boolean
    Public blnPrintOtherInfoInPayslip As Boolean
    Public blnShowLogo As Boolean
    Public blnApplyColorTheme As Boolean
    Public blnPopulateHeadOfficeName As Boolean
    Public blnShowOvertimeColumn As Boolean
    Public blnEmployePwdForAttendance As Boolean
    Public blnShowMonthDayAsSalaryCalculationDayInSalaryStructure As Boolean
    Public intDeduction As Integer
    Public blnAlwaysClubLeaveAgainstHolidayOrWeekDayOff As Boolean
    Public blnUse24HrsFormat As Boolean
    Public blnDoNotDeductTDSForAllEmployee As Boolean
    Public blnAlwaysSortEmployeeByCode As Boolean
    Public blnUseEmployeeIDAsExternalAttendanceSystemID As Boolean
    Public blnHourlyBasisManualAttendanceRegister As Boolean
    Public blnIgnoreFractionalPartOfWorkinhHrs As Boolean
    Public blnAlwaysRoundAllAllowances As Boolean
    Public blnUseEmployeeWiseLeaveStructure As Boolean
    Public blnUseMultipleInstanceAttendanceRegister As Boolean
    Public blnShowPaidHolidaysColumn As Boolean
    Public blnAlwaysConsiderOvertimeInDays As Boolean
    Public blnUseSingleColumnForOtherSpecifiedItems As Boolean
    Public blnAlwaysCalculateSalaryForFixedDays As Boolean
    Public blnAlwaysComputePFOnDaysInMonth As Boolean
    Public blnAlwaysComputeESICOnDaysInMonth As Boolean
    Public blnExcludeWeeklyOffAttendance As Boolean
    Public blnExcludeBreakTimeFromDailyAttendance As Boolean
    Public blnShowLeaveSummaryInDefaultPaySlip As Boolean
    Public blnDoNotShowBonusColumnInPaymentDetails As Boolean
    Public blnAlwaysShowAllandDedEveniftheyareZero As Boolean
    Public blnShowAdvanceSummaryInPaySlip As Boolean
    Public blnUseStatewisePFandESICDetails As Boolean
    Public blnSortEmployeeBySrNo As Boolean
    Public blnConsiderLeavesDeductionAsPerLastMonthPayScale As Boolean
    Public blnUseCalendarYearForLeaveManagement As Boolean
    Public blnAdjustPaidLeaveInNextYear As Boolean
    Public blnPTIn6MonForTamilnadu As Boolean
    Public blnDoNotComputeSalaryWhomePayModeOnHold As Boolean
    Public AlwaysEmailCustomizePayslip As Boolean
    Public blnConsiderOTInPFPTESIC As Boolean
    Public blnRoundAllowanceInPayscale As Boolean
    Public blnAlwaysRoundESICToNextDigit As Boolean
    Public blnComputePTOnAddEarning As Boolean
    ''' <summary>
    ''' Defaults to 0. A Double division by it gives Infinity or NaN, with no exception raised.
    ''' </summary>
    Public dblFixedSalaryDays As Double
    Public blnShowLayOffColumn As Boolean
    Public blnAutoLoadWeekDayOff As Boolean
    ''' <summary>
    ''' Integer selector with default 0.
    ''' </summary>
    Public FormulaDefinitionParameter As Integer
    Public blnEmailPassProtSalSlip As Boolean
    Public blnHourlyAttendanceRegister As Boolean
    Public blnAlwaysCalculateLWF As Boolean

    'Form16B variables for calculations

    Public lnTDSAmount As Long
    ''' <summary>
    ''' Form16B amounts declared Long.
    ''' </summary>
    Public lnITSurcharge As Long
    Public lnITEduCess As Long
    Public lnExemptIncome As Long
    Public intWorkingDays As Integer
    ''' <summary>
    ''' Declared Integer despite the ln prefix.
    ''' </summary>
    Public lnTotalWorkingDays As Integer


    ''' <summary>
    ''' Amounts are Long, while the month fields below are Integers that start at 0.
    ''' </summary>
    Public lnIncomeAmount As Long
    Public lnIncomeToExempt As Long
    Public intDeductibleMonth As Integer
    Public intCurrentMonth As Integer
    Public int80CCEInvestmentCount As Integer

    ''' <summary>
    ''' Counts stored apart from any array lengths, each starting at 0.
    ''' </summary>
    Public intInvestment80GCount As Integer
    Public intIncomeCount As Integer
    Public intIncomeListCount As Integer
    Public intIncomeHeadTableCount As Integer

    ''' <summary>
    ''' Holds a Details value that is replaced whole on each assignment.
    ''' </summary>
    Public EmployeeDetails As Details
    Public intMonth As Integer
    Public intYear As Integer
    ''' <summary>
    ''' Declared Integer despite the ln prefix.
    ''' </summary>
    Public lnPremium As Integer
    Public intLICCount As Integer
    Public intInstallmentCounter As Integer


    '-------------------------- master declaration over ends here -----------------------

    ' declaration of object to save the employees PPF AND VPF information
    Public EmployeePFVPFMasterDetails As EmployeePFVPFMaster
    ''--------------- objects for deduction --------------------------------'
    Public intDeductionTableCount As Integer

    'Investment count is use to calculate the numeber of other investment for the current year
    Public lnOtherInvestment As Long
    ''' <summary>
    ''' Running investment totals in Long.
    ''' </summary>
    Public ln80GInvestment As Long
    Public ln80GTotalInvestment As Long
    Public ln80CCEInvestment As Long
    Public ln80CCETotalInvestment As Long
    Public intSectionTableCount As Integer
    ''' <summary>
    ''' Stored separately from intPFApplicable and intVPFApplicable below. Assigning one form does
    ''' not change the other.
    ''' </summary>
    Public blnPFApplicable As Boolean
    Public blnVPFApplicable As Boolean
    Public intChallanStatus As Integer
    Public intTaxApplicable As Integer

    ''' <summary>
    ''' Per-entry PF and VPF amounts. Both arrays are Nothing until dimensioned.
    ''' </summary>
    Public dblPF() As Double
    Public dblVPF() As Double
    Public intPFApplicable As Integer
    Public intVPFApplicable As Integer

    ''' <summary>
    ''' Wage totals and counters, each 0 until set.
    ''' </summary>
    Public lnTotalWages As Long
    Public intWageListCount As Integer
    Public intMonthRange As Integer
    Public intForm3ACount As Integer
    Public intCOntributionMonthCount As Integer

    ''' <summary>
    ''' Single String values, each overwritten by the next assignment and Nothing before the first.
    ''' </summary>
    Public strName As String
    Public strPAN As String
    Public strDesignation As String
    Public strTDSAutority As String

    Public lnEPFDiff As Long
    Public lnPensonFund As Long
    ''' <summary>
    ''' Typed by Print_Forms, so only values of that type are accepted without conversion.
    ''' </summary>
    Public bytePrintForm As Print_Forms
    Public intTotalCorrectedRecord As Integer
    Public bln24QNilReturn As Boolean

    'Correction in Form26Q-----------------------
    Public bln26QNilReturn As Boolean
    ''' <summary>
    ''' The Form26Q correction state mirrors the Form24Q block and likewise starts False and 0 with
    ''' no reset here.
    ''' </summary>
    Public bln26QDeductorDetails As Boolean
    Public bln26QChallanDetails As Boolean
    Public bln26QTDSDetails As Boolean
    Public bln26QChallanAdded As Boolean
    Public int26QBatchRecord As Integer
    Public int26QChallanAdded As Integer
    Public int26QChallanCorrected As Integer
    Public int26QNoOfCorrectedDeductee As Integer
    Public int26QNoOfChallanForCorrectedDeductee As Integer
    Public int26QNoOfChallanForPanUpdate As Integer

    ' storing the current year
    Public strAY1 As String

    ''' <summary>
    ''' Long counter with default 0.
    ''' </summary>
    Public lnSalaryDetailSrNo As Long

    Public strUnderSection As String
    ''' <summary>
    ''' Three separate Integer selectors. Nothing here keeps them mutually exclusive.
    ''' </summary>
    Public intQuarterly As Integer
    Public intMonthly As Integer
    Public intAnnualy As Integer
    Public intForm27EAnnexPrintStartRow As Integer
    ''' <summary>
    ''' Nothing until a financial-year string is assigned.
    ''' </summary>
    Public strFY As String


    ''' <summary>
    ''' Typed by BulkPrint.
    ''' </summary>
    Public intBulkPrintVariable As BulkPrint
    Public intStatus As Integer
    'added to check wether FormE10G should be populated from salary tds or not.
    Public blnDoNotShowTDSDetails As Boolean

    'Print Form

    Public crFormBulk16A As BulkForm16A
    ''' <summary>
    ''' Print report objects are Nothing until instantiated.
    ''' </summary>
    Public crESICReg As ESICEmployerRegistration
    Public crFormProfession As FormProfessionTax
    Public crFormEmployerRegi As FormEmployerRegi
    Public crFormChallan8 As Challan8
    Public crBulkCheque As BulkCheQue

    'print form for
    Public crEMPPFReport As EmpPFReport
    ''' <summary>
    ''' Payroll report instances. Each remains reachable through its field once assigned.
    ''' </summary>
    Public crPayslip As EmployeeMonthlyPayslip
    Public crMonthlyPaySlip As MonthlyPaySlip
    Public crLeaveSummary As LeaveSummaryreport
    Public crForm16A1 As FormBulkPrint16A
    Public crForm10 As Form10
    Public crForm5 As Form5
    Public crChallan280 As Challan280
    Public crChallan281 As Challan281
    Public crChqPrint As CHequePrinting
    Public crForm3 As Form3
    Public crForm16 As Form16
    Public crChallanFormEPF As ChallanFormForEPF
    Public crForm12A As Form_12A
    Public crFormNomination As NominationForm
    Public crFormPFRegistration As PFRegistrationForm
    Public crFormPFWithdrawal As PFWithdrawalForm
    Public crAnnualReturn2 As AnnualReturn2

    Public crbulkForm3A As BulkForm3A
    Public crForm6A As PFForm6A
    Public crFormEsicChallan As ESICCHallanNew
    Public crPFForm10c As PFForm10C

    ''' <summary>
    ''' State-specific and ESIC report fields, each typed to its own report class.
    ''' </summary>
    Public crKtkPTForm As Form5AKarnataka
    Public crForm3ESIC As Form3ESIC
    ''' <summary>
    ''' Declared with the same report class as crForm3ESIC.
    ''' </summary>
    Public crFormFamilyDeclaration As Form3ESIC
    Public crForm5ESIC As Form5ESIC
    Public crForm5AESIC As Form5AESIC
    Public crForm01AESIC As Form01AESIC
    Public crForm1ESIC As FormNo1ESIC
    Public crForm2ESIC As FormNo2ESIC
    Public crForm16Amod As Form16AA
    Public crFormMLWB As FormMLWF
    Public crFormADelhiWelfare As FormADelhiWelfare

    ''' <summary>
    ''' Strings default to Nothing. Appending with &amp; treats Nothing as an empty string.
    ''' </summary>
    Public strPredifinedIncomeList As String
    Public strTextToAdd As String
    ''' <summary>
    ''' Boolean default False.
    ''' </summary>
    Public blnCellTypeChanged As Boolean


    ''' <summary>
    ''' Integer counters starting at 0.
    ''' </summary>
    Public Years As Integer
    Public Months As Integer


End Module
