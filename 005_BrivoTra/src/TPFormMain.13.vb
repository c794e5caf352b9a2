Partial Module TPFormMain

#Region "Enumeration"
    ''' <summary>
    ''' Licence state kept in LicenseType. DEMO_ACTIVE is the default: frmTaxProMainForm_Load sets
    ''' it first and the licence checks move it on from there.
    ''' </summary>
    Public Enum License_Type
        DEMO_ACTIVE
        DEMO_EXPIRED
        LIC_VER
        LIC_MULTICO_VER
        LIC_FREE
        IntenetBanking
    End Enum

    ''' <summary>
    ''' Which report frmPrint prints; set in bytePrintForm before frmPrint is shown.
    ''' </summary>
    Public Enum Print_Forms As Byte
        None
        Annual_Return1
        Annual_Return2
        Challan_280
        Challan_281
        Challan_282
        ESIC_Challan
        ESIC_Employer_Registration
        Form12A
        FormFamilyDeclaration
        Form_01AESIC
        Form_10
        Form_16
        Form_16A
        Form_1AESIC
        Form_24Q
        Form_26Q
        Form_3ESIC
        Form_5
        Form_5AESIC
        Form_5ESIC
        Form_Challan8
        Form_Challan_For_Employee
        Form_Employer_PT_Registration
        Form_Prffissional_Tax
        Nomination_Form
        PFRegistration_Form
        PFWithdrawal_Form
        PF_Form_10C
        PT_AndraPradesh
        PT_Karnataka
        formNo_2ESIC
    End Enum

    Public Enum CERTIFICATEREGISTER
        Form16new
        FORM16A
        Form16Anew
        Form16Corporate
    End Enum

    ''' <summary>
    ''' Sort keys of the MIS employee lists; -1 in a variable of this type means no grouping.
    ''' </summary>
    Public Enum OrderByCheck
        Branch
        Deparetment
        Designation
        Level
        City
        State
        SalaryIncrementMonth
        BranchTransfer
        EmployerTransfer
        FYWiseSalaryIncrement
        ResidentialAreaWise
        Qualificationwise
    End Enum

    ''' <summary>
    ''' Report IDs of the MIS employee lists (the Tag of each report's menu item).
    ''' </summary>
    Public Enum ReportChild
        Branchwise
        DepartmentWise
        DesignationWise
        LevelWise
        CityWise
        StateWise
        EmployeeJoinedLeftDetails
        ListOfLeftEmployees
        ResidentialAreaWise
        QualificationWise
    End Enum

    ''' <summary>
    ''' Saved intGroupingOrder of an MIS report. 1, the value used when none is saved, is
    ''' department-wise; the names ending in Wise are the older forms' names for the same values.
    ''' </summary>
    Public Enum ReportGrouping
        DeprtmentWise = 1
        DesignationWise = 2
        ClassWise = 3
        EmployeementType = 4
        EmployementTypeWise = 4
        WorkingAt = 5
        WorkingAtWise = 5
        Group = 6
        GroupWise = 6
        BranchWise = 7
        AlphabetWise = 8
    End Enum

    ''' <summary>
    ''' AttCodeID values of [AttendanceCode] rows: 1 paid leave, 3 weekly off (a paid off) and 5
    ''' holiday, as the salary computation counts them; 2 is the unpaid leave code.
    ''' </summary>
    Public Enum eAttendanceCode
        PaidLeave = 1
        Leave = 2
        WeeklyOff = 3
        Holiday = 5
    End Enum

    ''' <summary>
    ''' AccessStatus values: 1 read/write, 2 read only, 3 no access (as frmManualAttendanceEntry
    ''' numbers them).
    ''' </summary>
    Public Enum UserAccessStatus
        FullAccess = 1
        [ReadOnly] = 2
        NotAuthorised = 3
    End Enum

    Public Enum Access_Status
        READ_WRITE_ACCESS = 1
        READ_ONLY_ACCESS = 2
        NO_ACESS = 3
    End Enum

    Public Enum PermissionStatus
        Deny = 3
    End Enum

    ''' <summary>
    ''' Securables values of [EnterPrize Securables Details] rows, named after the screen that
    ''' checks them; the numbers are those of TPESecurables.
    ''' </summary>
    Public Enum Securable
        Employee_Master = TPESecurables.EmployeeDetails
        EmployeePermission = TPESecurables.EmployeeDetails
        DeducteesPermission = TPESecurables.DeducteeDetails
        HolidayPermission = TPESecurables.HolidayControl
        ShiftControlPermission = TPESecurables.ShiftControl
        ShiftRotatingControlPermission = TPESecurables.ShiftRotationCOntrol
        PFSummaryReportPermission = TPESecurables.PF_SummaryReport
    End Enum

    Public Enum PermittedEntities
        Employee = TPESecurables.EmployeeDetails
    End Enum

    ''' <summary>
    ''' Flags of SearchInSpreadSheet: Next goes on from the last match instead of asking for text.
    ''' </summary>
    <Flags()> Public Enum SearchFlags
        NoCaseSensitive = 1
        AllColumns = 2
        [Next] = 4
    End Enum

    ''' <summary>
    ''' MonthOF of the salary period settings: 1 runs the period from the chosen month into the
    ''' next one.
    ''' </summary>
    Public Enum MonthStart
        From_Cureent_Month = 1
    End Enum

    Public Enum SalaryExemptStatus
        Wholly_Exempt
        Exempt_on_Rate
    End Enum

    ''' <summary>
    ''' Chapter VI-A sections written to the Deduction column of the TDS computation.
    ''' </summary>
    Public Enum DedSections
        SEC_80CCE
        SEC_80D
        SEC_80DD
        SEC_80DDB
        SEC_80E
        SEC_80G
        SEC_80GG
    End Enum

    Public Enum InvestMent80CCESections
        Life_Insurance_Premia
        Recognised_Provident_Fund
        House_Loan_Repayment_HBA
    End Enum

    ''' <summary>
    ''' Column indexes of sprEmployeeTDSSheet in frmTDSEntryForPayrollOnly.
    ''' </summary>
    Public Enum columns6
        EmployeeId = 0
        EmployeeName = 1
        EmpID = 2
        EstMonth = 3
        IsOptForNewTaxSlabUnderSec115BAC = 4
        EstTDS = 5
        PANNo = 7
        DOB = 8
        Sex = 9
        ZoneName = 10
        AssesseeNo = 11
        LeavingDate = 12
        JoinDate = 13
    End Enum

    Public Enum SECURED_FORM
        Organisation_Details = TPESecurables.OrganisationDetails
    End Enum

    Public Enum SecurableItems
        MISReports_New = TPESecurables.MIS_Reports
    End Enum

    ''' <summary>
    ''' ApproveStatus of an [Employee Request] row: 1 approved.
    ''' </summary>
    Public Enum LeaveStatus
        Granted = 1
    End Enum

    ''' <summary>
    ''' intMonthRange: 2 when the year's months start in April (StartingYear "APR").
    ''' </summary>
    Public Enum Calendar_Year
        Starting_with_April = 2
    End Enum

    ''' <summary>
    ''' OptionforFormulaDefinition of the organisation options: the employee field that formula
    ''' definitions are filtered by (1 class, 2 group, 3 designation).
    ''' </summary>
    Public Enum FormulaFilterParameter
        [Class] = 1
        Group = 2
        Designation = 3
        Branch = 4
    End Enum

    ''' <summary>
    ''' FeatureIDs of [Enterprize Feature Management] rows (stored encrypted) that switch on
    ''' optional employee-master features.
    ''' </summary>
    Public Enum Feature
        EMPLOYEE_ID_PREFIX = 3
    End Enum

    Public Class EnumCollection
        Public Enum TaxProFeatures
            EmployeeRegularDeduction = 8
        End Enum
    End Class
#End Region

    ''' <summary>
    ''' Organisation setting AlwaysConsiderOvertimeInDays of the selected organisation.
    ''' </summary>
    Public AlwaysConsiderOTInDays As Boolean

    ''' <summary>
    ''' Every licensed installation consumes its licence, so the renewal-date check of the salary
    ''' entry applies to all of them; intLicenseType is the licence's own type, IntenetBanking
    ''' exempting a banking-only licence.
    ''' </summary>
    Public blnLicenseConsumer As Boolean = True
    Public intLicenseType As Integer = License_Type.LIC_VER

    Public Structure EmpID
        Dim lnEmployeeID As Long
        Dim lnSRNo As Long
    End Structure

    Public Structure EmployeeCheck
        Dim intEmpID As Integer
        Dim strEMpName As String
        Dim dblAmount As Double
        Dim strAmount As String
        Dim strDate As String
    End Structure

    Public Structure Installmet
        Dim InstallmentMonth As Integer
        Dim intstallmentYear As Integer
    End Structure

    Public Structure LICInvestment
        Dim LIC As String
        Dim StartingDate As String
        Dim EndingDate As String
        Dim IntstallmentDues As String
        Dim Preium As Double
    End Structure

    Public Structure ESICMaster
        Dim StartingDate As String
    End Structure

    Public Structure PFMaster
        Dim strPFRegistrationDate As String
    End Structure

    ''' <summary>
    ''' One employee's payslip heading, filled from the payment and attendance grids.
    ''' </summary>
    Public Structure MonthlySlipBasicDetails
        Dim intEmpID As Integer
        Dim strEmployeeID As String
        Dim strEmpName As String
        Dim strDesignation As String
        Dim strDeprtment As String
        Dim strLocation As String
        Dim strClass As String
        Dim strEmail As String
        Dim UAN As String
        Dim strPFAccountNo As String
        Dim strESICAccountNo As String
        Dim strBankAccNo As String
        Dim strBankBranchName As String
        Dim strPaymentDate As String
        Dim strPaymentMode As String
        Dim strTDSType As String
        Dim intShiftApplicable As Integer
        Dim dblCaledarDays As Double
        Dim dblWorkingDays As Double
        Dim dblPresentDays As Double
        Dim dblPaidDays As Double
        Dim dblPaidHoliday As Double
        Dim dblLeaves As Double
        Dim dblLayOff As Double
        Dim dblExtraWorkingDays As Double
        Dim dblNoOfShift As Double
        Dim dblTDS As Double
        Dim dblSurcharge As Double
        Dim dblEC As Double
        Dim lnAdvance As Long
        Dim lnLoanInstallment As Long
        Dim lnGrossSalary As Long
        Dim lnExemptUs10 As Long
        Dim lnDed16iii As Long
        Dim lnDedUs80 As Long
        Dim lnDedChVIA As Long
        Dim lnHSgLoanInt As Long
        Dim lnTaxableIncome As Long
        Dim lnTaxRecovered As Long
    End Structure

    ''' <summary>
    ''' One employee's payslip lines; the arrays are sized with ReDim before they are filled.
    ''' </summary>
    Public Structure MonthlySlipIncomeDetails
        Dim strIncomeName() As String
        Dim dblIncome() As Double
        Dim dblYtoDIncome() As Double
        Dim strDeduction() As String
        Dim dblDeduction() As Double
        Dim dblYtoDDeduction() As Double
    End Structure

    ' No code reads or writes a member of the types below: TPFormMain only declares fields of
    ' them, so they carry no members.
    Public Class Income
    End Class
    Public Class IncomeHeadList
    End Class
    Public Class Deduction
    End Class
    Public Class Details
    End Class
    Public Class MonthlyIncome
    End Class
    Public Class MonthlyDeduction
    End Class
    Public Class LoanInstallmentDetails
    End Class
    Public Class LeavesUtilised
    End Class
    Public Class LeaveOpeningBalance
    End Class
    Public Class Investment80G
    End Class
    Public Class InvestmentOf80CCE
    End Class
    Public Class EmployeeESICMasterDetails
    End Class
    Public Class EmpTDSDetails
    End Class
    Public Class Salary16
    End Class
    Public Class Form16TDS
    End Class
    Public Class SalaryAnnexure
    End Class
    Public Class BulkPrint
    End Class
    Public Class ChallanDetailsOtherThanSalary
    End Class
    Public Class EmployeePFVPF
    End Class
    Public Class EmployeePFVPFMaster
    End Class

End Module
