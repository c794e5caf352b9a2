' Declares the state of a Windows Forms form and contains no methods. Controls and FarPoint Spread
' grids are held in WithEvents fields so that handlers can bind to them with Handles clauses.
' Private fields hold flags, column indexes, amounts and text. Because the class is Partial, every
' declaration of it shares these fields. None of the fields is initialised here, so each Integer
' and Double starts at 0, each Boolean at False, and each String or array at Nothing until some
' code assigns it.
Imports System.data.SqlClient
Imports BrivoTra.TaxProCommon
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so assigning a new instance to one of these fields
    ''' moves any Handles-bound handlers onto the new object. Setting a field to Nothing detaches
    ''' those handlers.
    ''' </summary>
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cnxtMnuSpread As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Each FpSpread is paired with its own SheetView field. Cell and column work on a grid can go
    ''' through the sheet reference directly, without looking the sheet up on the spread each time.
    ''' </summary>
    Friend WithEvents sprAttaindenceReg As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAttaindenceReg_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnDefinedOpeningBalance As System.Windows.Forms.Button
    Friend WithEvents pnlOpeningBalance As System.Windows.Forms.Panel
    Friend WithEvents sprDefinedOpeningBalance As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDefinedOpeningBalance_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnCancelOpeningBalance As System.Windows.Forms.Button
    Friend WithEvents btnSaveLeavesOpeningBalance As System.Windows.Forms.Button
    Friend WithEvents sprpaymentSummary As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprpaymentSummary_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents mnuOpenCalculator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintSheet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The ToolStripMenuItem fields are separate from cnxtMnuSpread. Their Click events can only be
    ''' handled through Handles clauses while these fields hold the item instances.
    ''' </summary>
    Friend WithEvents mnuSearchEmployee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents mnuDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductorPayName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SalaryDetailToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnF7 As System.Windows.Forms.Button
    Friend WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label

    ''' <summary>
    ''' These Booleans start as False, so any check on them reads as "not set" until code explicitly
    ''' sets them to True.
    ''' </summary>
    Private blnPaidHolidayEdited As Boolean
    Private strAllowanceOnWhichFormulaIsCalculated As String
    Private blnLoadAttendanceDetails As Boolean
    ''' <summary>
    ''' The Integer fields from here on default to 0. Spread columns are numbered from zero, so an
    ''' index that has never been assigned still addresses the sheet's first column rather than
    ''' failing.
    ''' </summary>
    Private intAttendanceAllowancePaidLeavesToExcludeColumn As Integer
    Private intAttendanceAllowanceGivenForDays As Integer
    Private blnAttendanceAllowanceApplicable As Boolean

    Private blnImportAttendanceTemplate As Boolean
    Private intModifyRow As Integer
    Private blnModifySalarySheet As Boolean
    Private blnSalarySheetChanged As Boolean
    Private blnFBPActivated As Boolean

    ''' <summary>
    ''' Overtime hours and rate are Double, so values built from them keep fractional hours and
    ''' rates without rounding.
    ''' </summary>
    Private dblOvertimeHrs As Double
    Private dblOvertimeRate As Double
    ''' <summary>
    ''' dblRentPaid is the only non-control field declared Public, so code outside the form can read
    ''' and change it directly.
    ''' </summary>
    Public dblRentPaid As Double
    ''' <summary>
    ''' The array is declared without a size and stays Nothing until an array is assigned to it.
    ''' Indexing it before then raises a NullReferenceException.
    ''' </summary>
    Private intPayslipEmailStatus As Integer()

    ' Declared in general declaration ,,,,

    Private intRow As Integer
    Private intCol As Integer
    Private intNetsalaryColumn As Integer
    Private intPFColumn As Integer
    Private intLoanEmployeeID As Integer
    Private intLoanNo As Integer
    Private intGrossSalaryColumn As Integer
    Private intESICColumn As Integer
    Private intPaidLeavesbalanceColumn As Integer
    Private intDeductionColumnStart As Integer
    Private intSalaryColumn As Integer
    Private intTDSColumn As Integer
    Private intAttLeaveEncashmentColumn As Integer
    Private intOtherIncomeColumn As Integer
    Private intDeductionColumn As Integer
    Private intAdvanceColumn As Integer
    Private intPTColumn As Integer
    Private intLoanColumn As Integer
    Private intOtherDeductionColumn As Integer
    Private intPaidLeaveColumn As Integer
    Private intPFDetailColumn As Integer
    Private intVPFDetailColumn As Integer
    Private intESICDetailColumn As Integer
    Private intAttPaidHoliday As Integer
    Private intAttLayOff As Integer
    Private intAttExtraWorkingDays As Integer
    Private intAttArearsColumn As Integer
    Private intOvertimeHrsColumn As Integer
    Private intSpecialCommission As Integer
    Private intSpecialDeduction As Integer
    Private intOTHRSColumnForHoliday As Integer
    Private intOTHRSColumnForWeekDayoff As Integer
    Private intOTHRSColumnForWeekDayCumHoliday As Integer
    Private intOvertimeColumn As Integer
    Private intSalaryPayable As Integer
    Private intSalaryAfterDeduction As Integer
    Private intCommissionPayableColumn As Integer
    Private intSpecialDeductionPayable As Integer
    Private intTDSCalculated As Integer
    Private intAdvanceCalculated As Integer
    Private intPaymentModeColumn As Integer
    Private intPaymentDateColumn As Integer
    Private intSurchargeColumn As Integer
    Private intEducationCessColumn As Integer
    Private intShiftColumn As Integer
    Private intTaxColumn As Integer
    Private intVPFColumn As Integer
    Private intHousingLoanPrinciple As Integer
    Private intHousingLoanInterest As Integer
    Private intPaymentMadeColumn As Integer
    Private intInstrumentDetailColumn As Integer
    Private intLeaveEncashmentColumn As Integer
    Private intVariableDeductionColumnStart As Integer
    Private intAttVariableAllowanceColumnStart As Integer
    Private intUserIDColumn As Integer
    Private intPaymentPaidHolidayCol As Integer
    Private intPaymentLayOffCol As Integer
    ''' <summary>
    ''' blnFormLoading and blnLoadInProgress are plain fields with no locking. Any code that reads
    ''' or writes them must do so on the form's UI thread to see a consistent value.
    ''' </summary>
    Private blnFormLoading As Boolean
    Private blnLoadInProgress As Boolean
    Private blnSchemaNotFound As Boolean
    Private blnShiftApplicable As Boolean
    Private blnGeneratePayslipFromMenu As Boolean
    Private strName As String
    ''' <summary>
    ''' This amount is a Long, so assigning a Double to it under implicit conversion rounds to the
    ''' nearest whole number, with halves rounded to even. For example, 2.5 becomes 2 and 3.5
    ''' becomes 4.
    ''' </summary>
    Private lnCurrentAmountThatShouldBeConsideredForPF As Long
    ''' <summary>
    ''' strSplittedString has no As clause, so it is typed Object. It accepts any value and is late
    ''' bound when its members are used.
    ''' </summary>
    Private strSplittedString
    Private blnSpreadReport As Boolean
    Private intVariableAllowanceStart As Integer
    Private intVariableAllowanceEnd As Integer
    Private blnGeneratePayslipForAll As Boolean
    Private blnExportPayslipForAll As Boolean
    Private blnEmailPayslip As Boolean
    Private blnGeneratePFSummaryReportForAll As Boolean
    Private blnGenerateLeaveSummaryReportForAll As Boolean
    ''' <summary>
    ''' These String fields start as Nothing. Concatenating onto Nothing with &amp; treats it as an
    ''' empty string, while calling a String method on it raises an exception.
    ''' </summary>
    Private strPFEmployeesIDCollection As String
    Private strESICEmployeeCollection As String
    Private blnPreparePaymentDeailsForAllEmployees As Boolean
    Private blnOpeningBalanceChanged As Boolean
    Private blnDoNotLoadEmployee As Boolean
    Private blnArrearsChanged As Boolean
    Private blnCarryForwardLeavePresent As Boolean
    Private blnLeaveEncashmentDetailsChanged As Boolean
    Private strEmpWhoseTDSIsToBifurcate As String
    Private blnLoanAdjusted As Boolean
    Private strAdjustMonth As String
    Private strSavedInstallmentMonth As String
    Private strMonthStart As String
    Private strMonthEnd As String
    Private strWeekStartFrom As String
    ''' <summary>
    ''' MonthStartStatuas is an Integer and defaults to 0, like intNoOfWeeks below it.
    ''' </summary>
    Private MonthStartStatuas As Integer
    Private intNoOfWeeks As Integer
    ''' <summary>
    ''' These String fields are meant to hold text that code builds up and reuses. None of them has
    ''' a value until code assigns one.
    ''' </summary>
    Private strSelectAttendanceQry As String
    Private strSelectIncome As String
    Private strInsertQuery As String
    Private strSelectSum As String

    ''' <summary>
    ''' strCurrentPayAllowancesDeductions is a single String, so any list it carries must be joined
    ''' into one value and split again by whatever code reads it.
    ''' </summary>
    Private strCurrentPayAllowancesDeductions As String
    '''''''''''''''''''''''''Variables for Payment Details ''''''''''''''''''''


    Private dblDAPercent As Double
    Private strLeavesMonthName As String
    Private strLastFyMOnth As String
    Private strLastFY As String
    Private strMonthForCarryForward As String
    Private strAdjustedLeaveMonth As String
    Private strLastAdjustedLeaveMonth As String
    Private strAdjustedLeaveFY As String
    Private strLastAdjustedLeaveFY As String
    ''' <summary>
    ''' The mail settings are all Strings, including SmtpPort. Using the port as a number needs a
    ''' conversion such as CInt, which throws on text that is not numeric.
    ''' </summary>
    Private strSenderAddr As String
    Private strHost As String
    Private strSMTPCC As String
    Private strUser As String
    Private strMailPW As String
    Private strReceiverAddr As String
    Private strMessageBody As String
    Private SmtpPort As String
    Private ConnectionType As String

    ''' <summary>
    ''' strPatternSignature is the last field. Like the other Strings, it remains Nothing until
    ''' assigned.
    ''' </summary>
    Private strPatternSignature As String

End Class
