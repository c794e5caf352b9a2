' Shared enumerations and structures for the TPFormMain module. As a partial module, its members
' merge with those declared in the module's other files and can be used without qualification. The
' enumerations give named integer codes. Some members have explicit values and others take values
' implied from zero, so for the implied ones any number stored or compared elsewhere depends on
' member order. The structures are value types that group related fields, and assigning one copies
' all of its fields.
Partial Module TPFormMain
#Region "Enumeration"
    ''' <summary>
    ''' Numbering starts at 1, so a variable left at its default of 0 matches no member.
    ''' </summary>
    Public Enum TDS_TYPE
        TDS_YtoD = 1
        TDS_OnBasis_Of_Previous_Year = 2

    End Enum
    ''' <summary>
    ''' No explicit values are given, so INDIVIDUAL is 0 and FOREIGN_COMPANY is 13. Inserting or
    ''' reordering members changes every later code.
    ''' </summary>
    Public Enum Status
        INDIVIDUAL
        HUF
        FIRM
        PROFESSIONAL_FIRM
        UNREGISTERED_FIRM
        AOP
        AOP_TRUST
        BOI
        AJP
        COOPERATIVE_SOCIETY
        PUBLIC_COMPANY
        PRIVATE_COMPANY
        LOCAL_AUTHORITY
        FOREIGN_COMPANY
    End Enum
    ''' <summary>
    ''' Explicit values run from 0 to 13 without gaps; for example, FBT is 11.
    ''' </summary>
    Public Enum TaxApplicable
        TAX_ON_CORP = 0
        TAX_ON_INCOME = 1
        TAX_ON_WEALTH = 2
        HOTEL_RECPT_TAX = 3
        INTEREST_TAX = 4
        EXPENDITURE_TAX = 5
        ESTATE_DUTY = 6
        GIFT_TAX = 7
        COMPANIES = 8
        NON_COMPANIES = 9
        BCTT = 10
        FBT = 11
        SEC_TRAN_TAX = 12
        WEALTH_TAX = 13
    End Enum
    ''' <summary>
    ''' Only 1 and 2 are named, so 0, the default, means neither.
    ''' </summary>
    Public Enum VPFApplicable
        VPF_Applicavle = 1
        VPF_NotApplicable = 2
    End Enum
    Public Enum TDSType
        Estimated_Basis = 1
        Actual_Basis = 2
        ActualTDS_onGrossSalaryBasis = 3
        Customize_Type = 4
    End Enum
    Public Enum ShiftPeriod
        Shift_Weekly = 1
        Shift_HalfMonthly = 2
        Shift_Monthly = 3
        Shift_Three_Rotation_InMonth = 4
    End Enum
    Public Enum ShiftRotationPattern
        Shift_Fixed_Rotation = 1
        Shift_Datewise_Rotation = 2
    End Enum
    ''' <summary>
    ''' Implied values are 0, 1 and 2, so Spr_Collection is also the default.
    ''' </summary>
    Public Enum SpreadView
        Spr_Collection
        spr_PANLIST
        spr_CHallanList
    End Enum
    Public Enum TDSDeductionCriteria
        FromMainBranch
        FromIndependentBranch
    End Enum
    ''' <summary>
    ''' Implied values run from Basic_Pay = 0 up to Other_Specify = 25.
    ''' </summary>
    Public Enum SalaryHeads
        Basic_Pay
        Dearness_Allowance
        Conveyance_Allowance
        Bonus
        Commission
        City_Compensatory_Allowance
        Children_Education_Allowance
        Children_Hostel_Expenditure_Allowance
        Counter_insurgency_Allowance
        Employers_Contribution_to_Recognised_PF
        Employers_Contribution_to_Pension_Scheme
        Employers_Contribution_to_Statutory_PF
        Entertainment_Allowance
        Fixed_Medical_Allowance
        Highly_Active_Field_Area_Allowance
        Island_Duty_Allowance
        Leave_Encashment
        LunchTiffin_Allowance
        Transport_Duty_monthly_Allowance
        Underground_Allowance
        Special_Compensatory_Allowance
        Compensatory_Field_Area_Allowance
        Compensatory_Modified_Field_Area_Allowance
        High_altitude_uncongenial_climate_Allowance
        Arrears
        Other_Specify
        ''' <summary>
        ''' The explicit 37 leaves 26 to 36 unnamed. Casting such a number gives a value with no
        ''' member name rather than an error.
        ''' </summary>
        Employer_contribution_towards_approved_superannuation_fund = 37
    End Enum
    ''' <summary>
    ''' Each member is numbered explicitly from 1 to 45, so moving lines does not change any code.
    ''' </summary>
    Public Enum TPESecurables
        OrganisationDetails = 1
        OrganisationSettings = 2
        OrgPFESICReg = 3
        OrgPTRegDetails = 4
        TDSAuthority = 5
        SalaryStructure = 6
        HolidayControl = 7
        ShiftControl = 8
        ShiftRotationCOntrol = 9
        EmployeeDetails = 10
        PaymentSummary = 11
        PaymentAndBankDetails = 12
        AdvanceLoanOT = 13
        LIC_Others = 14
        EmpPFESICReg = 15
        DeducteeDetails = 16
        DeducteeTransaction = 17
        PurchaserDetails = 18
        PurchaserTransaction = 19
        OtherClientDetails = 20
        Tools_Settings = 21
        AttendanceCodes = 22
        AttendanceManagerDisplay = 23
        EmployeeDailyAttendanceManager = 24
        RequestApproval = 25
        LeaveManagement = 26
        AttendanceRegister = 27
        ImportAttendance = 28
        PayScale = 29
        TDSDetails = 30
        ManualAttedanceRegister = 31
        AttendanceAndPayment = 32
        SalaryTDSComputation = 33
        TDSOtherThanSalaryComputation = 34
        TCSComputation = 35
        IT_Organisation = 36
        IT_Employee = 37
        IT_Deductee = 38
        IT_Purchaser = 39
        IT_Other = 40
        SVT_Organisation = 41
        SVT_OtherClient = 42
        MIS_Reports = 43
        TDS_Reports = 44
        PF_SummaryReport = 45
    End Enum
#End Region

    'Final TDS
    Public Structure TDSDetails
        ''' <summary>
        ''' Money and income fields are Long, so they hold whole amounts only.
        ''' </summary>
        Dim strChallanNo As String                  'challan No
        Dim intChallanRowNo As Integer      'challan Row No
        Dim strPAN As String
        Dim strEmpName As String
        Dim strDeductionDate As String
        Dim lnTDS As Long
        Dim lnSurcharge As Long
        Dim lnEducationCess As Long
        ''' <summary>
        ''' Nothing here keeps this total equal to lnTDS plus lnSurcharge plus lnEducationCess;
        ''' whoever fills the structure must set it.
        ''' </summary>
        Dim lnTotalTaxdeposited As Long
        Dim intEmpID As Integer
        Dim lnTaxablaIncome As Long
    End Structure

    Public Structure TCSDetails
        Dim intChallanRowNo As Integer      'challan Row No
        Dim strPAn As String
        Dim DudecteeName As String
    End Structure
    Public Structure SectionDeductionDetails
        Dim strSection As String
        Dim strDeductionUnderSection As String
        Dim lnExemptRate As Long
        Dim lnExemptAmount As Long
    End Structure

    Public Structure Wages
        Dim strWageName As String
        Dim strWageInPF As String
        Dim intEmployeeNo As Integer
    End Structure
End Module
