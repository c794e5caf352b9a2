-- Base schema of the application database [TaxPro EnterPrize]: the tables that the programs use and that no code
-- creates (the patcher, 004 DBPatches*.vb, creates the rest and adds the newer columns). Each table holds the columns
-- that the code reads, writes or lists in its INSERTs; dates are kept as text, as the code writes and converts them.
-- The only row is the [DatabaseVersion] one from which 004 patches: 8.0.0 runs every step.
-- make-mdf.sh runs this script on the database server and writes Data\TaxPro EnterPrize.mdf, the file that the
-- installer (006) copies and attaches.

CREATE TABLE [dbo].[Advance Adjustment Details] (
	[MonAdvID] [bigint] NULL,
	[EmployeeID] [bigint] NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[AdvanceDate] [nvarchar] (25) NULL
)
GO

CREATE TABLE [dbo].[Annual Return Contribution Info] (
	[AssesseeNo] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[ContributionMonth] [nvarchar] (100) NULL,
	[AmountOfWages] [float] NULL,
	[EPF] [float] NULL,
	[EPFDiff] [float] NULL,
	[PensionFund] [float] NULL,
	[RefAdv] [float] NULL,
	[NoofServiceDays] [float] NULL,
	[Remarks] [nvarchar] (max) NULL,
	[PFAccountNo] [nvarchar] (100) NULL,
	[EmployeeID] [bigint] NULL,
	[Name] [nvarchar] (100) NULL,
	[AccountNo] [nvarchar] (100) NULL,
	[Annual] [nvarchar] (100) NULL,
	[Contribution] [float] NULL,
	[Info] [nvarchar] (100) NULL,
	[SrNo] [bigint] NULL,
	[Wages] [float] NULL
)
GO

CREATE TABLE [dbo].[AnnualReturn2BasicInfo] (
	[AssesseeNo] [bigint] NULL,
	[FinancialYear] [nvarchar] (100) NULL,
	[AccountNo] [nvarchar] (100) NULL,
	[Name] [nvarchar] (100) NULL,
	[FatherName] [nvarchar] (100) NULL,
	[EmployeeID] [bigint] NULL,
	[CurrencyPeriodFrom] [nvarchar] (100) NULL,
	[CurrencyPeriodTo] [nvarchar] (100) NULL,
	[EstablishmentName] [nvarchar] (100) NULL,
	[EsttAddr1] [nvarchar] (100) NULL,
	[EsttAddr2] [nvarchar] (100) NULL,
	[StatutoryRate] [nvarchar] (100) NULL,
	[VoluntaryRate] [nvarchar] (100) NULL,
	[AccNo] [nvarchar] (100) NULL,
	[TotalContribution] [float] NULL,
	[LeavingDate] [nvarchar] (25) NULL,
	[ReasonForLeaving] [nvarchar] (100) NULL,
	[CertifiedDate] [nvarchar] (25) NULL
)
GO

CREATE TABLE [dbo].[AssesseeLinkTable] (
	[AssesseeNo] [bigint] NULL,
	[DeductorId] [bigint] NULL,
	[DeducteeId] [bigint] NULL,
	[LinkTable] [nvarchar] (100) NULL,
	[EmployeeId] [bigint] NULL,
	[PurchaserId] [bigint] NULL
)
GO

CREATE TABLE [dbo].[Attendance Allowance Slab] (
	[DeductorID] [bigint] NULL,
	[EmployeeID] [bigint] NULL,
	[Slab] [nvarchar] (100) NULL,
	[ProductionAllow75Amt] [float] NULL,
	[ProductionAllow100Amt] [float] NULL,
	[Slab1PerDayAllowance] [float] NULL,
	[Slab1AddMonthlyFixAmt] [float] NULL,
	[Slab2PerDayAllowance] [float] NULL,
	[Slab2AddMonthlyFixAmt] [float] NULL,
	[Slab3PerDayAllowance] [float] NULL,
	[Slab3AddMonthlyFixAmt] [float] NULL,
	[FY] [nvarchar] (100) NULL,
	[MonthNo] [int] NULL
)
GO

CREATE TABLE [dbo].[Challan] (
	[ChallanID] [bigint] NULL,
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[ChallanNo] [nvarchar] (100) NULL,
	[ChallanDate] [nvarchar] (25) NULL,
	[TaxApplicable] [nvarchar] (100) NULL,
	[TypeOfPayment] [nvarchar] (100) NULL,
	[IncomeTax] [float] NULL,
	[Surcharge] [float] NULL,
	[Interest] [float] NULL,
	[Penalty] [float] NULL,
	[Other] [nvarchar] (100) NULL,
	[Total] [float] NULL,
	[ChqNo] [nvarchar] (100) NULL,
	[ChqDate] [nvarchar] (25) NULL,
	[DrawnOnBank] [nvarchar] (100) NULL,
	[DateOfPayment] [nvarchar] (100) NULL,
	[BankBranchName] [nvarchar] (100) NULL,
	[BSRCode] [nvarchar] (100) NULL,
	[ChallanSrNo] [nvarchar] (100) NULL,
	[EducationCess] [float] NULL,
	[TypeofTDS] [float] NULL,
	[Quarter] [nvarchar] (100) NULL,
	[SectionCode] [nvarchar] (100) NULL,
	[Fees] [float] NULL,
	[TransferVoucherNo] [nvarchar] (100) NULL,
	[BookEntry] [nvarchar] (100) NULL,
	[InstallmentNo] [int] NULL,
	[TotalAsPerComputation] [nvarchar] (100) NULL,
	[CID] [bigint] NULL,
	[TotalDeposited] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[EmployeeName] [nvarchar] (100) NULL,
	[ChallanDetails] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[ChequeBookDimensions] (
	[ChequeBookName] [nvarchar] (100) NULL,
	[ClientNameLeft] [nvarchar] (100) NULL,
	[ClientNameTop] [nvarchar] (100) NULL,
	[AmtInFigLeft] [nvarchar] (100) NULL,
	[AmtInFigTop] [nvarchar] (100) NULL,
	[AmtInWordsLeft] [nvarchar] (100) NULL,
	[AmtInWordsTop] [nvarchar] (100) NULL,
	[BacksideTextLeft] [nvarchar] (100) NULL,
	[BacksideTextTop] [nvarchar] (100) NULL,
	[DateLeft] [nvarchar] (100) NULL,
	[DateTop] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[DatabaseVersion] (
	[Version] [nvarchar] (10) NULL,
	[Major] [int] NULL,
	[Minor] [int] NULL
)
GO

CREATE TABLE [dbo].[DeducteeInfo] (
	[DeductorId] [bigint] NULL,
	[DeducteeId] [bigint] NULL,
	[AssesseeNo] [bigint] NULL,
	[PAN] [nvarchar] (100) NULL,
	[Status] [nvarchar] (100) NULL,
	[Name] [nvarchar] (100) NULL,
	[Address1] [nvarchar] (100) NULL,
	[Address2] [nvarchar] (100) NULL,
	[Address3] [nvarchar] (100) NULL,
	[City] [nvarchar] (100) NULL,
	[District] [nvarchar] (100) NULL,
	[State] [nvarchar] (100) NULL,
	[PIN] [nvarchar] (100) NULL,
	[StdCode] [nvarchar] (100) NULL,
	[Phone] [nvarchar] (100) NULL,
	[CellNo] [nvarchar] (100) NULL,
	[Email] [nvarchar] (100) NULL,
	[Ward] [nvarchar] (100) NULL,
	[Remark] [nvarchar] (max) NULL,
	[ResStatus] [nvarchar] (100) NULL,
	[Group] [nvarchar] (100) NULL,
	[Address4] [nvarchar] (100) NULL,
	[ContactPerson] [nvarchar] (100) NULL,
	[Branch] [nvarchar] (100) NULL,
	[EntryDate] [nvarchar] (25) NULL,
	[MarkForSMS] [int] NULL,
	[DeducteeDetails] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Deduction] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[DataFlag] [int] NULL,
	[Deduction] [int] NULL,
	[SalDeductions] [nvarchar] (100) NULL,
	[strDeduction] [nvarchar] (30) NULL,
	[DedGrossAmt] [float] NULL,
	[DeductibleAmt] [float] NULL
)
GO

CREATE TABLE [dbo].[Deductor FY Range Info] (
	[FinancialYear] [nvarchar] (100) NULL,
	[MonthEndAT] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[MonthStartFrom] [nvarchar] (100) NULL,
	[MonthOf] [nvarchar] (100) NULL,
	[StartingYear] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Deductor Option Details] (
	[DeductorAssesseeNo] [bigint] NULL,
	[EstablishmentName] [nvarchar] (100) NULL,
	[EstablishmentAddr1] [nvarchar] (100) NULL,
	[EstablishmentAddr2] [nvarchar] (100) NULL,
	[EstablishmentPhNo] [nvarchar] (100) NULL,
	[EstablishmentFaxNo] [nvarchar] (100) NULL,
	[GenerateEmployeeID] [int] NULL,
	[PopulateCommAddr] [int] NULL,
	[PopulateEstablishmentAddr] [bit] NULL,
	[ComputeEstimatedTDS] [int] NULL,
	[ComputeYtoDTDS] [int] NULL,
	[EstablishmentNature] [nvarchar] (100) NULL,
	[PrintOtherInfoDetailsInPayslip] [int] NULL,
	[EmployeeIDPrefix] [nvarchar] (100) NULL,
	[ShowLogo] [int] NULL,
	[OrganisationLogo] [image] NULL,
	[PopulateHeadofficeName] [nvarchar] (100) NULL,
	[HideTanBarcode] [int] NULL,
	[City] [nvarchar] (100) NULL,
	[State] [nvarchar] (100) NULL,
	[PrintYtoDDetailsInPayslip] [int] NULL,
	[EmpAttendancePwd] [nvarchar] (100) NULL,
	[RetiermentAge] [int] NULL,
	[Use24hrsFormat] [nvarchar] (100) NULL,
	[AlwaysLoadEmployeeOrderByCode] [bit] NULL,
	[PayslipInstructions] [nvarchar] (max) NULL,
	[PaySlipFont] [nvarchar] (100) NULL,
	[FontSize] [int] NULL,
	[UseEmployeeIDasEmpAttendanceID] [bit] NULL,
	[UseHourlyBasisManualAttendanceRegister] [bit] NULL,
	[IgnoreFractionalPartofWorkingHr] [bit] NULL,
	[RoundAllowances] [bit] NULL,
	[AutoLoadWeekDayOff] [bit] NULL,
	[AlwaysConsiderOvertimeInDays] [bit] NULL,
	[UseSingleColumnForOtherSpecifiedItems] [bit] NULL,
	[ExcludeWeedayOffAttendance] [bit] NULL,
	[UseEmployeeWiseLeaveStructure] [bit] NULL,
	[UseMultipleInstanceAttRegister] [bit] NULL,
	[ExcludeBreakTimeFromDailyAttendance] [bit] NULL,
	[ShowLeaveSummaryInPayslip] [bit] NULL,
	[ShowAllAllandDed] [bit] NULL,
	[ShowAdvanceSummary] [bit] NULL,
	[SortEmployeeBySrNo] [bit] NULL,
	[AlwaysConsiderLeavesDeductionAsPerLastMonthPay] [bit] NULL,
	[UseCalendarYearForLeaveStructure] [bit] NULL,
	[AdjustLeaveInNextYear] [bit] NULL,
	[OptionforFormulaDefinition] [nvarchar] (100) NULL,
	[DoNotComputeSalaryForWhomePaymentModeIsOnHold] [bit] NULL,
	[AlwaysEmailCustomizPayslip] [bit] NULL,
	[RoundAllowanceInPayscale] [bit] NULL,
	[AlwaysRoundESICFundToNextDigit] [bit] NULL,
	[AutoDownloadAttendanceLog] [bit] NULL,
	[WorkingHourForOTRate] [float] NULL,
	[EmailPaySlipPassProtect] [bit] NULL,
	[UseHourlyAttendenceRegister] [bit] NULL,
	[DoNotShowTDSDetailsInDefaultPayslip] [bit] NULL,
	[AlwaysCalculateLWF] [bit] NULL,
	[ConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime] [bit] NULL,
	[DoNotDeductTDSForAllEmployee] [bit] NULL,
	[ShowOvertimeColumn] [bit] NULL,
	[AllClubbingOfLeave] [bit] NULL,
	[ConsiderOTINPFPTESICCalculation] [nvarchar] (100) NULL,
	[ShowCommissionColumn] [bit] NULL,
	[AlwaysGiveFixedAllowance] [bit] NULL,
	[ShowSpecialDeductionColumn] [bit] NULL,
	[SpecialDeductionDescription] [nvarchar] (max) NULL,
	[SpecialAllowanceDescription] [nvarchar] (max) NULL,
	[AlwaysComputeESICOnDaysInaMonth] [bit] NULL
)
GO

CREATE TABLE [dbo].[Deductor Option For Overtime] (
	[ShowOvertimeColumn] [bit] NULL,
	[ShowCommissionColumn] [bit] NULL,
	[AlwaysGiveFixedAllowance] [bit] NULL,
	[ShowSpecialDeductionColumn] [bit] NULL,
	[SpecialDeductionDescription] [nvarchar] (max) NULL,
	[SpecialAllowanceDescription] [nvarchar] (max) NULL,
	[DeductorAssesseeNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[Deductor PF Details] (
	[DeductorAssesseeNo] [bigint] NULL,
	[PFRegistrationNo] [nvarchar] (100) NULL,
	[PFState] [nvarchar] (100) NULL,
	[EmployeeID] [bigint] NULL,
	[CodeNo] [nvarchar] (100) NULL,
	[GroupCode] [nvarchar] (100) NULL,
	[PFRegistrationDate] [nvarchar] (25) NULL,
	[PFContributionRate] [float] NULL
)
GO

CREATE TABLE [dbo].[Deductor PF Status] (
	[DeductorAssesseeNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[Deductor PT Reg Details] (
	[DeductorAssesseeNo] [bigint] NULL,
	[BSTRCNo] [nvarchar] (100) NULL,
	[EnrollmentCertificateNo] [nvarchar] (100) NULL,
	[RegDate] [nvarchar] (25) NULL,
	[ProffessionalTaxRegNo] [nvarchar] (100) NULL,
	[PTState] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Deductor Salary Structure] (
	[FinancialYear] [nvarchar] (100) NULL,
	[SalaryDetails] [nvarchar] (100) NULL,
	[AssesseeNo] [bigint] NULL,
	[DeductorId] [bigint] NULL,
	[DeductionDetails] [nvarchar] (100) NULL,
	[MaxFY] [nvarchar] (100) NULL,
	[DeductionSection] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Deductor Salray Detail] (
	[AY] [nvarchar] (100) NULL,
	[EmployeeID] [bigint] NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[DeductorId] [bigint] NULL,
	[MonthNo] [int] NULL,
	[MonthName] [nvarchar] (100) NULL,
	[PayScaleRange] [nvarchar] (100) NULL,
	[RevisionWEFDate] [nvarchar] (25) NULL,
	[PayStructure] [nvarchar] (100) NULL,
	[MasterID] [nvarchar] (100) NULL,
	[IncrementToDone] [nvarchar] (100) NULL,
	[LastModifiedBy] [nvarchar] (50) NULL,
	[LastModifiedOn] [datetime] NULL,
	[Remark] [nvarchar] (max) NULL
)
GO

CREATE TABLE [dbo].[Deductor Sub Branch List] (
	[BranchName] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[State] [nvarchar] (100) NULL,
	[BranchLocation] [nvarchar] (100) NULL,
	[SubBranchCode] [nvarchar] (100) NULL,
	[ResponsiblePerson] [nvarchar] (100) NULL,
	[Address] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[DeductorBankDetails] (
	[BankName] [nvarchar] (100) NULL,
	[AssesseeNo] [bigint] NULL,
	[AccountNo] [nvarchar] (100) NULL,
	[BranchName] [nvarchar] (100) NULL,
	[AccType] [nvarchar] (100) NULL,
	[MICRCode] [nvarchar] (100) NULL,
	[UseForSalaryTransfer] [bit] NULL,
	[IFSCCode] [nvarchar] (100) NULL,
	[BSRCode] [nvarchar] (100) NULL,
	[ECS] [nvarchar] (100) NULL,
	[Bank] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[DeductorInfo] (
	[DeductorId] [bigint] NULL,
	[AssesseeNo] [bigint] NULL,
	[PAN] [nvarchar] (100) NULL,
	[DecuctorStatus] [nvarchar] (100) NULL,
	[ResStatus] [nvarchar] (100) NULL,
	[FirstName] [nvarchar] (100) NULL,
	[MiddleName] [nvarchar] (100) NULL,
	[LastName] [nvarchar] (100) NULL,
	[AuthPersonName] [nvarchar] (100) NULL,
	[FatherName] [nvarchar] (100) NULL,
	[Designation] [nvarchar] (100) NULL,
	[Address1] [nvarchar] (100) NULL,
	[Address2] [nvarchar] (100) NULL,
	[Address3] [nvarchar] (100) NULL,
	[Address4] [nvarchar] (100) NULL,
	[City] [nvarchar] (100) NULL,
	[District] [nvarchar] (100) NULL,
	[State] [nvarchar] (100) NULL,
	[PIN] [nvarchar] (100) NULL,
	[StdCode] [nvarchar] (100) NULL,
	[PhoneNo] [nvarchar] (100) NULL,
	[CellNo] [nvarchar] (100) NULL,
	[Email] [nvarchar] (100) NULL,
	[DOB] [nvarchar] (25) NULL,
	[Sex] [nvarchar] (100) NULL,
	[TDSCircle] [nvarchar] (100) NULL,
	[TAN] [nvarchar] (100) NULL,
	[Group] [nvarchar] (100) NULL,
	[OfficeStatus] [nvarchar] (100) NULL,
	[UnderHeadOffice] [nvarchar] (100) NULL,
	[HeadOfficeName] [nvarchar] (100) NULL,
	[DeductorType] [nvarchar] (100) NULL,
	[DeductorCode] [nvarchar] (100) NULL,
	[NatureOfWork] [nvarchar] (100) NULL,
	[OURA] [nvarchar] (100) NULL,
	[TANRegNo] [nvarchar] (100) NULL,
	[PFLogin] [nvarchar] (100) NULL,
	[PFPassword] [nvarchar] (100) NULL,
	[ESICLogin] [nvarchar] (100) NULL,
	[ESICPassword] [nvarchar] (100) NULL,
	[EligibleForPMGKY] [bit] NULL,
	[OrgName] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[DistrictCodes] (
	[DistrictName] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Donation] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[DataFlag] [int] NULL,
	[Donation] [int] NULL,
	[strDonation] [nvarchar] (30) NULL,
	[DonationAmt] [float] NULL,
	[DonationQulifyAmt] [float] NULL
)
GO

CREATE TABLE [dbo].[Employee Attaindence Register] (
	[AY] [nvarchar] (100) NULL,
	[MonthName] [nvarchar] (100) NULL,
	[DeductorId] [bigint] NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[EmployeeId] [bigint] NULL,
	[PresentDays] [float] NULL,
	[WorhinkDays] [float] NULL,
	[Unpaidleaves] [float] NULL,
	[NoOfWeekDays] [float] NULL,
	[TotalLeaves] [float] NULL,
	[EmpName] [nvarchar] (100) NULL,
	[ClassName] [nvarchar] (100) NULL,
	[NoOfShift] [float] NULL,
	[AttendanceDetails] [nvarchar] (100) NULL,
	[TotalWOff] [nvarchar] (100) NULL,
	[TotalUL] [nvarchar] (100) NULL,
	[TotalPresent] [nvarchar] (100) NULL,
	[OvertimrHrs] [float] NULL,
	[Commission] [float] NULL,
	[CL] [float] NULL,
	[EncashCL] [float] NULL
)
GO

CREATE TABLE [dbo].[Employee Branch Info] (
	[DeductorAssesseeNo] [bigint] NULL,
	[BranchName] [nvarchar] (100) NULL,
	[State] [nvarchar] (100) NULL,
	[BranchState] [nvarchar] (100) NULL,
	[Location] [nvarchar] (100) NULL,
	[BranchCode] [nvarchar] (100) NULL,
	[RespPersonName] [nvarchar] (100) NULL,
	[Designation] [nvarchar] (100) NULL,
	[FlatNo] [nvarchar] (100) NULL,
	[BuildningName] [nvarchar] (100) NULL,
	[Road] [nvarchar] (100) NULL,
	[Area] [nvarchar] (100) NULL,
	[Town] [nvarchar] (100) NULL,
	[PIN] [nvarchar] (100) NULL,
	[Std] [nvarchar] (100) NULL,
	[PhoneNo] [nvarchar] (100) NULL,
	[Email] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee Class Info] (
	[DeductorAssesseeNo] [bigint] NULL,
	[ClassName] [nvarchar] (100) NULL,
	[ClassCode] [nvarchar] (100) NULL,
	[ClassList] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee Department Info] (
	[DeductorAssesseeNo] [bigint] NULL,
	[Departmentname] [nvarchar] (100) NULL,
	[ShiftApplicable] [nvarchar] (100) NULL,
	[DeptCode] [nvarchar] (100) NULL,
	[DeptList] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee Designation Info] (
	[DeductorAssesseeNo] [bigint] NULL,
	[Designation] [nvarchar] (100) NULL,
	[DesignationCode] [nvarchar] (100) NULL,
	[DesignaionList] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee Education Info] (
	[DeductorAssesseeNo] [bigint] NULL,
	[EmployeeID] [bigint] NULL,
	[DegereeName] [nvarchar] (100) NULL,
	[InstitutionName] [nvarchar] (100) NULL,
	[Subject] [nvarchar] (100) NULL,
	[Year] [nvarchar] (100) NULL,
	[Percentage] [float] NULL,
	[Division] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee Emergency Contact Info] (
	[DeductorAssesseeNo] [bigint] NULL,
	[EmployeeID] [bigint] NULL,
	[PersonName] [nvarchar] (100) NULL,
	[PersonPhNo] [nvarchar] (100) NULL,
	[PersonAddr] [nvarchar] (100) NULL,
	[EmployeeBloodGroup] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee EPF Details] (
	[EmployeeID] [bigint] NULL,
	[EmployeeAssesseeNo] [bigint] NULL,
	[NomineeName] [nvarchar] (100) NULL,
	[NomineeAddr] [nvarchar] (100) NULL,
	[NomineeRelationShip] [nvarchar] (100) NULL,
	[NomineeDOB] [nvarchar] (25) NULL,
	[NomineeShare] [float] NULL,
	[MinorDetails] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee EPS Details] (
	[EmployeeID] [bigint] NULL,
	[EmployeeAssesseeNo] [bigint] NULL,
	[FamilyMemberName] [nvarchar] (100) NULL,
	[FamilyMemberAddr] [nvarchar] (100) NULL,
	[FamilyMemberDOB] [nvarchar] (25) NULL,
	[Relationship] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee ESIC Details] (
	[EmployeeID] [bigint] NOT NULL,
	[DeductorAssesseeNo] [bigint] NOT NULL,
	[ESICID] [nvarchar] (100) NULL,
	[ESICApplicable] [nvarchar] (100) NULL,
	[EID] [nvarchar] (100) NULL,
	[ESICEffectiveDate] [nvarchar] (25) NULL,
	[MasterID] [nvarchar] (100) NULL,
	CONSTRAINT [PK_Employee ESIC Details] PRIMARY KEY CLUSTERED ([DeductorAssesseeNo], [EmployeeID])
)
GO

CREATE TABLE [dbo].[Employee Leaves Opening Balance] (
	[DeductorAssesseeNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[Employee LIC Details] (
	[InstalmentDues] [nvarchar] (100) NULL,
	[StartingDate] [nvarchar] (25) NULL,
	[EndingDate] [nvarchar] (25) NULL,
	[LICPolicy] [nvarchar] (100) NULL,
	[Premium] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[EmployeeID] [bigint] NULL
)
GO

CREATE TABLE [dbo].[Employee Loan Basic Details] (
	[EmployeeId] [bigint] NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[LoanName] [nvarchar] (100) NULL,
	[LoanDate] [nvarchar] (25) NULL,
	[LoanAmount] [float] NULL,
	[LoanAccountNo] [nvarchar] (100) NULL,
	[TotalPrinciple] [float] NULL,
	[TotalInterest] [float] NULL
)
GO

CREATE TABLE [dbo].[Employee Loan Intstallment details] (
	[DeductorAssesseeNo] [bigint] NULL,
	[EmployeeID] [bigint] NULL,
	[LoanInstallment] [nvarchar] (100) NULL,
	[LoanID] [bigint] NULL,
	[InstallmentDues] [nvarchar] (100) NULL,
	[HousingLoan] [nvarchar] (100) NULL,
	[EmpIDD] [nvarchar] (100) NULL,
	[PrincipleSum] [float] NULL,
	[Inerest] [float] NULL,
	[LDate] [nvarchar] (25) NULL
)
GO

CREATE TABLE [dbo].[Employee Monthly Advance Details] (
	[EmployeeID] [bigint] NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[MonAdvID] [bigint] NULL,
	[AdvanceDate] [datetime] NULL,
	[Advance] [float] NULL,
	[MonthID] [int] NULL
)
GO

CREATE TABLE [dbo].[Employee Monthly Payment Details] (
	[PaymentDate] [nvarchar] (25) NULL,
	[PaymentMode] [nvarchar] (100) NULL,
	[SalarySlipEmailStatus] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[EmployeeID] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[Month] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee Monthly Pension Nominee Details] (
	[EmployeeID] [bigint] NULL,
	[EmployeeAssesseeNo] [bigint] NULL,
	[NomineeName] [nvarchar] (100) NULL,
	[DOb] [nvarchar] (25) NULL,
	[RelationShip] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee Monthly Salary Details] (
	[Month] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[EmployeeId] [bigint] NULL,
	[FY] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee Nominee Basic Details] (
	[EmployeeId] [bigint] NULL,
	[EmployeeAssesseeNo] [bigint] NULL,
	[EmployeeName] [nvarchar] (100) NULL,
	[EmployeeFathername] [nvarchar] (100) NULL,
	[EmpDOB] [nvarchar] (25) NULL,
	[EmpSex] [nvarchar] (100) NULL,
	[EmpmarritalStatus] [nvarchar] (100) NULL,
	[EmpAccountNo] [nvarchar] (100) NULL,
	[Paddr1] [nvarchar] (100) NULL,
	[Paddr2] [nvarchar] (100) NULL,
	[Taddr1] [nvarchar] (100) NULL,
	[Taddr2] [nvarchar] (100) NULL,
	[JoingDate] [nvarchar] (25) NULL,
	[EPSDate] [nvarchar] (25) NULL,
	[VerificationName] [nvarchar] (100) NULL,
	[Verificationdate] [nvarchar] (25) NULL,
	[verificationPlace] [nvarchar] (100) NULL,
	[EmployerDesignation] [nvarchar] (100) NULL,
	[EmployerName] [nvarchar] (100) NULL,
	[EmployerAddr1] [nvarchar] (100) NULL,
	[EmployerAddr2] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee Overtime Details] (
	[FY] [nvarchar] (100) NULL,
	[EmployeeID] [bigint] NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[RateperHr] [float] NULL,
	[HolidayRate] [float] NULL,
	[WeekdayOffRate] [float] NULL,
	[HolidayWeekDayOnSameDayRate] [float] NULL,
	[OvertimeMonth] [nvarchar] (100) NULL,
	[MinOTHrs] [float] NULL
)
GO

CREATE TABLE [dbo].[Employee PFVPF Details] (
	[EmployeeID] [bigint] NOT NULL,
	[DeductorAssesseeNo] [bigint] NOT NULL,
	[PFApplicable] [nvarchar] (100) NULL,
	[PFAccountNo] [nvarchar] (100) NULL,
	[DOB] [nvarchar] (25) NULL,
	[PFApplicableDate] [nvarchar] (25) NULL,
	[EmpID] [nvarchar] (100) NULL,
	[PFID] [bigint] NULL,
	[PFRegistrationDate] [nvarchar] (25) NULL,
	[PFAmountConsidered] [nvarchar] (100) NULL,
	[PFEmpID] [nvarchar] (100) NULL,
	[RIGHT] [nvarchar] (100) NULL,
	[FullName] [nvarchar] (100) NULL,
	[Wages] [float] NULL,
	[PFSettlementDate] [nvarchar] (25) NULL,
	[PFMaxAmount] [float] NULL,
	[VPFRate] [float] NULL,
	[VPFAmount] [float] NULL,
	[VPFDate] [nvarchar] (25) NULL,
	[FixPFTo15000] [bit] NULL,
	[AlwaysClaculatePFOnBasicOnly] [bit] NULL,
	[VPFApplicable] [nvarchar] (100) NULL,
	CONSTRAINT [PK_Employee PFVPF Details] PRIMARY KEY CLUSTERED ([DeductorAssesseeNo], [EmployeeID])
)
GO

CREATE TABLE [dbo].[Employee Previous Employement Details] (
	[DeductorAssesseeNo] [bigint] NULL,
	[EmployeeID] [bigint] NULL,
	[OrganisationName] [nvarchar] (100) NULL,
	[JoiningDate] [nvarchar] (25) NULL,
	[LeavingDate] [nvarchar] (25) NULL,
	[Disignation] [nvarchar] (100) NULL,
	[Salary] [float] NULL,
	[Remarks] [nvarchar] (max) NULL,
	[ReasonForLeavingTheService] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee Provident Fund Challan Details] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[Month] [nvarchar] (100) NULL,
	[EstablishmentCodeNo] [nvarchar] (100) NULL,
	[AccountGroupNo] [nvarchar] (100) NULL,
	[PaidBy] [nvarchar] (100) NULL,
	[EmployeeShareMonth1] [float] NULL,
	[EmployeeShareMonth2] [float] NULL,
	[EmployerShareMonth1] [float] NULL,
	[EmployerShareMonth2] [float] NULL,
	[PaymentDate] [nvarchar] (25) NULL,
	[EmployeeShareYear1] [float] NULL,
	[EmployeeShareYear2] [float] NULL,
	[EmployerShareYear1] [float] NULL,
	[EmployerShareYear2] [float] NULL,
	[AC1SubscriberNo] [nvarchar] (100) NULL,
	[AC10SubscriberNo] [nvarchar] (100) NULL,
	[AC21SubscriberNo] [nvarchar] (100) NULL,
	[AC1Wages] [float] NULL,
	[AC10Wages] [float] NULL,
	[AC21Wages] [float] NULL,
	[Part1particularTotal] [float] NULL,
	[EmployerContShare1] [float] NULL,
	[EmployerContShare2] [float] NULL,
	[EmployerContShare3] [float] NULL,
	[EmployerContShare4] [float] NULL,
	[EmployeeContShare1] [float] NULL,
	[EmployeeContShare2] [float] NULL,
	[EmployeeContShare3] [float] NULL,
	[ADMCharges1] [float] NULL,
	[ADMCharges2] [float] NULL,
	[ADMCharges3] [float] NULL,
	[INSpCharges1] [float] NULL,
	[INSpCharges2] [float] NULL,
	[INSpCharges3] [float] NULL,
	[PenalDamage1] [float] NULL,
	[PenalDmage2] [float] NULL,
	[PenalDamage3] [float] NULL,
	[PenalDamage4] [float] NULL,
	[PenalDmage5] [float] NULL,
	[PenalDamage6] [float] NULL,
	[MiscPay1] [float] NULL,
	[MiscPay2] [float] NULL,
	[Miscpay3] [float] NULL,
	[Miscpay4] [float] NULL,
	[MiscPay5] [float] NULL,
	[Miscpay6] [float] NULL,
	[Part1Total1] [float] NULL,
	[Part1Total2] [float] NULL,
	[Part1Total3] [float] NULL,
	[Part1Total4] [float] NULL,
	[Part1Total5] [float] NULL,
	[Part1Total6] [float] NULL,
	[Part1EstablishmentName] [nvarchar] (100) NULL,
	[Part1ADDR1] [nvarchar] (100) NULL,
	[Part1Addr2] [nvarchar] (100) NULL,
	[Part1DepositorName] [nvarchar] (100) NULL,
	[Part1AmountRecived] [nvarchar] (100) NULL,
	[Part1PresentationDate] [nvarchar] (25) NULL,
	[Part1Realisationdate] [nvarchar] (25) NULL,
	[Part1Branchname] [nvarchar] (100) NULL,
	[Part1BSRCode] [nvarchar] (100) NULL,
	[EERShare1] [float] NULL,
	[EERShare2] [float] NULL,
	[EERShare3] [float] NULL,
	[EERShare4] [float] NULL,
	[EERShare5] [float] NULL,
	[EERShare6] [float] NULL,
	[ESSShare1] [float] NULL,
	[ESSShare2] [float] NULL,
	[ESSShare3] [float] NULL,
	[IntOnSec1] [float] NULL,
	[IntOnSec2] [float] NULL,
	[Part2Total1] [float] NULL,
	[Part2Total2] [float] NULL,
	[Part2Total3] [float] NULL,
	[Part2Total4] [float] NULL,
	[Part2Total5] [float] NULL,
	[Part2Total6] [float] NULL,
	[Part2EstablishmentName] [nvarchar] (100) NULL,
	[Part2Addr1] [nvarchar] (100) NULL,
	[Part2Addr2] [nvarchar] (100) NULL,
	[Part2DepositorName] [nvarchar] (100) NULL,
	[Part2AmountReceived] [nvarchar] (100) NULL,
	[Part2PresentationDate] [nvarchar] (25) NULL,
	[Part2RealisationDate] [nvarchar] (25) NULL,
	[Part2BranchName] [nvarchar] (100) NULL,
	[Part2BSRCode] [nvarchar] (100) NULL,
	[Part2ParticularAmount] [float] NULL,
	[Branch] [nvarchar] (100) NULL,
	[Interest1] [float] NULL,
	[Interest2] [float] NULL,
	[Interest10] [float] NULL,
	[Interest21] [float] NULL,
	[Interest22] [float] NULL,
	[InterestTotal] [float] NULL,
	[ChallanSeqID] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee Quarterly TDS Details] (
	[ChallanID] [bigint] NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[FinancialYear] [nvarchar] (100) NULL,
	[Quarter] [nvarchar] (100) NULL,
	[EmployeeID] [bigint] NULL,
	[ChallanFlag] [int] NULL,
	[EmployeePan] [nvarchar] (100) NULL,
	[EMPTDSDetails] [nvarchar] (100) NULL,
	[DateofPayment] [nvarchar] (100) NULL,
	[DeductionDate] [nvarchar] (25) NULL,
	[EmployeeName] [nvarchar] (100) NULL,
	[DepositDate] [nvarchar] (25) NULL,
	[TransactionID] [bigint] NULL,
	[MonthName] [nvarchar] (100) NULL,
	[TotalTDS] [float] NULL,
	[ChallanNo] [nvarchar] (100) NULL,
	[ChallanStatus] [nvarchar] (100) NULL,
	[TransEmployeeId] [nvarchar] (100) NULL,
	[TransMonthName] [nvarchar] (100) NULL,
	[PaymentDate] [nvarchar] (25) NULL,
	[TransDEductorAssesseeNo] [bigint] NULL,
	[trQuarter] [nvarchar] (100) NULL,
	[trChallanID] [nvarchar] (100) NULL,
	[TDSDeposited] [nvarchar] (100) NULL,
	[TDSDeducted] [nvarchar] (100) NULL,
	[TDSTotal] [float] NULL,
	[Surcharge] [float] NULL,
	[TotalSurcharge] [float] NULL,
	[EducationCess] [float] NULL,
	[TotalEC] [nvarchar] (100) NULL,
	[Transaction] [nvarchar] (100) NULL,
	[SrNo] [bigint] NULL,
	[TDS] [float] NULL,
	[ReasonForNonDeduction] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employee TDS Computation Details] (
	[DeductorAssesseeNo] [bigint] NULL,
	[EmployeeID] [bigint] NULL,
	[EstimateTDSType] [nvarchar] (100) NULL,
	[IsOptForNewTaxSlabUnderSec115BAC] [int] NULL,
	[EstimatesTDSMonth] [nvarchar] (100) NULL,
	[EstimatedTDSValue] [float] NULL,
	[YtoDTDSValue] [float] NULL,
	[YtoDTDSType] [nvarchar] (100) NULL,
	[FY] [nvarchar] (100) NULL,
	[TDSToPay] [nvarchar] (100) NULL,
	[EmployeeAssesseeNo] [bigint] NULL,
	[GrossSalary] [float] NULL,
	[ExempUs10] [float] NULL,
	[OtherDeduction] [float] NULL,
	[Dedus16iii] [float] NULL,
	[ReliefUs89] [float] NULL,
	[LossFromHPandOtherIncome] [float] NULL,
	[EntAll] [nvarchar] (100) NULL,
	[TDSID] [nvarchar] (100) NULL,
	[Valueofperquisites] [float] NULL,
	[ProfitinLieu] [float] NULL,
	[TAX] [float] NULL,
	[Surcharge] [float] NULL,
	[EC] [float] NULL,
	[StandardDeduction] [float] NULL,
	[DedUs80] [float] NULL
)
GO

CREATE TABLE [dbo].[Employee TDS Details] (
	[MonthName] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[TDSDeducted] [nvarchar] (100) NULL,
	[DateOfPayment] [datetime] NULL,
	[EmployeeID] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[Surcharge] [float] NULL,
	[EducationCess] [float] NULL,
	[TDSID] [nvarchar] (100) NULL,
	[TDSMonth] [nvarchar] (100) NULL,
	[TaxableAmount] [float] NULL,
	[MonthNo] [int] NULL,
	[TDSType] [nvarchar] (100) NULL,
	[TDSDetails] [nvarchar] (100) NULL,
	[SalMonth] [nvarchar] (100) NULL,
	[PaymentMode] [nvarchar] (100) NULL,
	[PaymentDate] [nvarchar] (25) NULL,
	[MonthID] [int] NULL,
	[PF] [nvarchar] (100) NULL,
	[NetSalary] [float] NULL,
	[TAX] [float] NULL,
	[GrossSalary] [float] NULL,
	[ESIC] [nvarchar] (100) NULL,
	[WorkingDays] [float] NULL,
	[Advance] [float] NULL,
	[TDS] [float] NULL,
	[HousingLoanInterest] [float] NULL,
	[VPF] [nvarchar] (100) NULL,
	[SalaryPayable] [float] NULL,
	[PT] [nvarchar] (100) NULL,
	[LoanInstallment] [nvarchar] (100) NULL,
	[NoofShift] [float] NULL,
	[ActualWorkingDays] [float] NULL
)
GO

CREATE TABLE [dbo].[EmployeeAdvanceReceivedDetails] (
	[EmployeeID] [bigint] NULL,
	[ID] [nvarchar] (100) NULL,
	[MonAdvID] [bigint] NULL,
	[AdvReceivedDate] [nvarchar] (25) NULL,
	[AmountReceived] [nvarchar] (100) NULL,
	[PaymentDetails] [nvarchar] (100) NULL,
	[DeductorID] [bigint] NULL
)
GO

CREATE TABLE [dbo].[EmployeeInfo] (
	[DeductorId] [bigint] NULL,
	[EmployeeId] [bigint] NULL,
	[AssesseeNo] [bigint] NULL,
	[PAN] [nvarchar] (100) NULL,
	[EmpStatus] [nvarchar] (100) NULL,
	[EmpResStatus] [nvarchar] (100) NULL,
	[FatherName] [nvarchar] (100) NULL,
	[Designation] [nvarchar] (100) NULL,
	[FirstName] [nvarchar] (100) NULL,
	[MiddleName] [nvarchar] (100) NULL,
	[LastName] [nvarchar] (100) NULL,
	[Address1] [nvarchar] (100) NULL,
	[Address2] [nvarchar] (100) NULL,
	[Address3] [nvarchar] (100) NULL,
	[City] [nvarchar] (100) NULL,
	[District] [nvarchar] (100) NULL,
	[State] [nvarchar] (100) NULL,
	[PINCode] [nvarchar] (100) NULL,
	[STDCode] [nvarchar] (100) NULL,
	[PhoneNo] [nvarchar] (100) NULL,
	[CellNo] [nvarchar] (100) NULL,
	[EMail] [nvarchar] (100) NULL,
	[DOB] [nvarchar] (25) NULL,
	[Sex] [nvarchar] (100) NULL,
	[JoinDate] [nvarchar] (25) NULL,
	[LeavingDate] [nvarchar] (25) NULL,
	[Group] [nvarchar] (100) NULL,
	[EReturnUserId] [nvarchar] (100) NULL,
	[Password] [nvarchar] (100) NULL,
	[Remark] [nvarchar] (max) NULL,
	[Department] [nvarchar] (100) NULL,
	[Class] [nvarchar] (100) NULL,
	[ResidentialAddress1] [nvarchar] (100) NULL,
	[ResidentialAddress2] [nvarchar] (100) NULL,
	[ResidentialAddress3] [nvarchar] (100) NULL,
	[ResidentialAddress4] [nvarchar] (100) NULL,
	[ResidentialCity] [nvarchar] (100) NULL,
	[ResidentialDistrict] [nvarchar] (100) NULL,
	[ResidentialState] [nvarchar] (100) NULL,
	[ResidentialPin] [nvarchar] (100) NULL,
	[EmpID] [nvarchar] (100) NULL,
	[NameOnCheck] [nvarchar] (100) NULL,
	[Branch] [nvarchar] (100) NULL,
	[ShiftApplicable] [nvarchar] (100) NULL,
	[PayScaleRange] [nvarchar] (100) NULL,
	[EmployementType] [nvarchar] (100) NULL,
	[AttendancePassword] [nvarchar] (100) NULL,
	[WorkingAT] [nvarchar] (100) NULL,
	[RetirementAge] [nvarchar] (2) NULL,
	[EntryDate] [nvarchar] (25) NULL,
	[ERUA] [nvarchar] (100) NULL,
	[SrNo] [bigint] NULL,
	[MappedFlag] [int] NULL,
	[PaymentType] [nvarchar] (100) NULL,
	[MappedTO] [nvarchar] (100) NULL,
	[EligibleForABRY] [bit] NULL,
	[MaritalStatus] [nvarchar] (100) NULL,
	[UAN] [nvarchar] (100) NULL,
	[PaymentMode] [nvarchar] (100) NULL,
	[PaymentDate] [nvarchar] (25) NULL,
	[PreventFromEmail] [bit] NULL,
	[PreventEMmailFor] [bit] NULL,
	[FullName] [nvarchar] (100) NULL,
	[DoNotComputePT] [bit] NULL,
	[WorkProfile] [nvarchar] (100) NULL,
	[ProjectWork] [nvarchar] (100) NULL,
	[RecruitementMedia] [nvarchar] (100) NULL,
	[ContractorName] [nvarchar] (100) NULL,
	[ContractorCommission] [float] NULL,
	[Left] [nvarchar] (100) NULL,
	[NamePrefix] [nvarchar] (100) NULL,
	[MasterID] [nvarchar] (100) NULL,
	[MarkForSMS] [int] NULL,
	[NoOfChild] [int] NULL,
	[AadhaarName] [nvarchar] (100) NULL,
	[AadhaarNo] [nvarchar] (100) NULL,
	[WeeklyOFF] [nvarchar] (100) NULL,
	[EmpCode] [nvarchar] (100) NULL,
	[PhysicallyHandicapped] [nvarchar] (100) NULL,
	[PaymentID] [bigint] NULL,
	[TotalWorkingDays] [float] NULL,
	[ActualWorkingDays] [float] NULL,
	[NoofSHiftWorked] [nvarchar] (100) NULL,
	[UnpaidLeaves] [float] NULL,
	[ExtraWorkingDays] [float] NULL,
	[SPLAllowance] [float] NULL,
	[NoOfEmployee] [nvarchar] (100) NULL,
	[month] [nvarchar] (100) NULL,
	[ClassName] [nvarchar] (100) NULL,
	[DeducteeDetails] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Employer ESIC Registration Form] (
	[EmployerCode] [nvarchar] (100) NULL,
	[FactoryName] [nvarchar] (100) NULL,
	[Addr1] [nvarchar] (100) NULL,
	[Addr2] [nvarchar] (100) NULL,
	[Addr3] [nvarchar] (100) NULL,
	[PinCode] [nvarchar] (100) NULL,
	[TelNo] [nvarchar] (100) NULL,
	[FaxNo] [nvarchar] (100) NULL,
	[eMail] [nvarchar] (100) NULL,
	[State] [nvarchar] (100) NULL,
	[District] [nvarchar] (100) NULL,
	[MunicipalWard] [nvarchar] (100) NULL,
	[PoliceStation] [nvarchar] (100) NULL,
	[HudBastNo] [nvarchar] (100) NULL,
	[EsttOwned] [nvarchar] (100) NULL,
	[ESICodeNo] [nvarchar] (100) NULL,
	[EarFactoryClosingDate] [nvarchar] (25) NULL,
	[AccNo1] [float] NULL,
	[AccNo2] [float] NULL,
	[AccNo3] [float] NULL,
	[BankName1] [float] NULL,
	[BankName2] [float] NULL,
	[BankName3] [float] NULL,
	[ITPANNo] [nvarchar] (100) NULL,
	[ITWard] [nvarchar] (100) NULL,
	[NatureOfWork] [nvarchar] (100) NULL,
	[CommencementDate] [nvarchar] (25) NULL,
	[RegisteredUnderFactory] [nvarchar] (100) NULL,
	[FactoryLicenseNo] [nvarchar] (100) NULL,
	[FactoryLicDate] [nvarchar] (25) NULL,
	[LicIssuingAuthority] [nvarchar] (100) NULL,
	[COmmercialTaxDate] [nvarchar] (25) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[Address] [nvarchar] (max) NULL,
	[CentralTaxDate] [nvarchar] (max) NULL,
	[CentralTaxIssuingAuthority] [nvarchar] (max) NULL,
	[CommercialIssuningAuthority] [nvarchar] (max) NULL,
	[ContractorDrawingFemaleEmployees] [nvarchar] (max) NULL,
	[ContractorDrawingMaleEmployees] [nvarchar] (max) NULL,
	[ContractorDrawingTotal] [nvarchar] (max) NULL,
	[ContractorFemaleEmployees] [nvarchar] (max) NULL,
	[ContractorMaleEmployees] [nvarchar] (max) NULL,
	[ContractorNatureOfWork] [nvarchar] (max) NULL,
	[ContractorTotalEmployees] [nvarchar] (max) NULL,
	[ContractorTotalWages] [nvarchar] (max) NULL,
	[ContractorTotalWagesLessThan10000] [nvarchar] (max) NULL,
	[Designation] [nvarchar] (max) NULL,
	[DrawingFemaleEmployees] [nvarchar] (max) NULL,
	[DrawingMaleEmployees] [nvarchar] (max) NULL,
	[DrawingTotal] [nvarchar] (max) NULL,
	[EPFCodeNo] [nvarchar] (max) NULL,
	[EPFIssuingAuthority] [nvarchar] (max) NULL,
	[FirstDate] [nvarchar] (max) NULL,
	[LicIssuedunder2m] [nvarchar] (max) NULL,
	[MaxNoOfPersons] [nvarchar] (max) NULL,
	[NatureOfFactory] [nvarchar] (max) NULL,
	[NoofEmployees] [nvarchar] (max) NULL,
	[OfficeAddr] [nvarchar] (max) NULL,
	[OfficeFunction] [nvarchar] (max) NULL,
	[OtherTaxDate] [nvarchar] (max) NULL,
	[OtherTaxIssuingAuthority] [nvarchar] (max) NULL,
	[PersonResponsible] [nvarchar] (max) NULL,
	[PowerConnectionNo] [nvarchar] (max) NULL,
	[PowerIssuingAuthority] [nvarchar] (max) NULL,
	[PowerUsedOrNot] [nvarchar] (max) NULL,
	[PrincipalEmployerFemaleEmployees] [nvarchar] (max) NULL,
	[PrincipalEmployerMaleEmployees] [nvarchar] (max) NULL,
	[PrincipalEmployerTotalEmployees] [nvarchar] (max) NULL,
	[PropriterName] [nvarchar] (max) NULL,
	[SalesTaxDate] [nvarchar] (max) NULL,
	[SalesTaxissuingAuthority] [nvarchar] (max) NULL,
	[SanctionedPowerLoad] [nvarchar] (max) NULL,
	[TotalWagesLessThan10000] [nvarchar] (max) NULL,
	[TotalWagesPrincipalEmployer] [nvarchar] (max) NULL,
	[VerificationDate] [nvarchar] (max) NULL,
	[VerificationDesignation] [nvarchar] (max) NULL,
	[VerificationName] [nvarchar] (max) NULL,
	[VerificationPlace] [nvarchar] (max) NULL,
	[WorkCarriedThrouhContractor] [nvarchar] (max) NULL
)
GO

CREATE TABLE [dbo].[EnterPrize City Pin Collection] (
	[DeductorAssesseeNo] [bigint] NULL,
	[City] [nvarchar] (100) NULL,
	[District] [nvarchar] (100) NULL,
	[State] [nvarchar] (100) NULL,
	[Pin] [nvarchar] (100) NULL,
	[SeqNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[EnterPrize Customised Items] (
	[DeductorAssesseeNo] [bigint] NULL,
	[CustomiseStatus] [nvarchar] (100) NULL,
	[CustomiseItemType] [nvarchar] (100) NULL,
	[CustomiseItem] [nvarchar] (100) NULL,
	[SeqNo] [bigint] NULL,
	[ItemCode] [nvarchar] (100) NULL,
	[CustomizeItemType] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[EnterPrize Pin Code List] (
	[City] [nvarchar] (100) NULL,
	[PinCode] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[SeqNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[ESIC Challan Details] (
	[Branch] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[ESIC Office Details] (
	[OfficeAddr] [nvarchar] (100) NULL,
	[NoofEmployees] [nvarchar] (100) NULL,
	[TelNo] [nvarchar] (100) NULL,
	[OfficeFunction] [nvarchar] (100) NULL,
	[PersonResponsible] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[ESIC Proprieter Details] (
	[PropriterName] [nvarchar] (100) NULL,
	[Designation] [nvarchar] (100) NULL,
	[Address] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[ESICCoverageSlab] (
	[WefMonth] [nvarchar] (100) NULL,
	[DeductorID] [bigint] NULL,
	[CoverageAmt] [float] NULL
)
GO

CREATE TABLE [dbo].[Establishment ESIC Details] (
	[DeductorAssesseeNo] [bigint] NULL,
	[ESICRegDate] [nvarchar] (25) NULL
)
GO

CREATE TABLE [dbo].[Form 16A TDS] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[FormSrNo] [nvarchar] (100) NULL,
	[TDSFromNo] [nvarchar] (100) NULL,
	[DateOfPayment] [nvarchar] (100) NULL,
	[AmountPaid] [float] NULL,
	[DateCG] [nvarchar] (100) NULL,
	[ChallanNo] [nvarchar] (100) NULL,
	[BSRCode] [nvarchar] (100) NULL,
	[TDS] [float] NULL,
	[Surcharge] [float] NULL,
	[EducationCess] [float] NULL,
	[Interest] [float] NULL,
	[Other] [nvarchar] (100) NULL,
	[TotalTaxDeposited] [nvarchar] (100) NULL,
	[ChequeDDNo] [nvarchar] (100) NULL,
	[DateOfDeduction] [nvarchar] (25) NULL,
	[Form16TDS] [float] NULL,
	[SectionCode] [nvarchar] (100) NULL,
	[Quarter] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form 19 Contribution Details] (
	[AssesseeNo] [bigint] NULL,
	[MonthName] [nvarchar] (100) NULL,
	[FY] [nvarchar] (100) NULL,
	[WagesAmt] [float] NULL,
	[EPF] [float] NULL,
	[EPFDiff] [float] NULL,
	[PensionFund] [float] NULL,
	[RefAdv] [float] NULL,
	[ContributingNoOfDays] [float] NULL,
	[Remarks] [nvarchar] (max) NULL
)
GO

CREATE TABLE [dbo].[Form 19 Form 10 Details] (
	[AssesseeNo] [bigint] NULL,
	[AccNo] [nvarchar] (100) NULL,
	[EmpName] [nvarchar] (100) NULL,
	[FatherName] [nvarchar] (100) NULL,
	[ServiceLeavingDate] [nvarchar] (25) NULL,
	[ServiceLeavingReason] [nvarchar] (100) NULL,
	[Remarks] [nvarchar] (max) NULL
)
GO

CREATE TABLE [dbo].[Form 19 Form 5 Details] (
	[AssesseeNo] [bigint] NULL,
	[AccNo] [nvarchar] (100) NULL,
	[EmpName] [nvarchar] (100) NULL,
	[FatherName] [nvarchar] (100) NULL,
	[BirthDate] [nvarchar] (25) NULL,
	[Age] [nvarchar] (100) NULL,
	[Sex] [nvarchar] (100) NULL,
	[EligibilityDate] [nvarchar] (25) NULL,
	[TotalPeriod] [nvarchar] (100) NULL,
	[PreviousEmployerRemarks] [nvarchar] (max) NULL
)
GO

CREATE TABLE [dbo].[Form 24Q Challan Details] (
	[SrNo] [bigint] NULL,
	[Quarter] [nvarchar] (100) NULL,
	[ReturnType] [nvarchar] (100) NULL,
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[BankBranchCode] [nvarchar] (100) NULL,
	[DateOfChallan] [nvarchar] (100) NULL,
	[SectionCode] [nvarchar] (100) NULL,
	[Interest] [float] NULL,
	[Other] [nvarchar] (100) NULL,
	[ChqNo] [nvarchar] (100) NULL,
	[ChallanNo] [nvarchar] (100) NULL,
	[TransferVoucherNo] [nvarchar] (100) NULL,
	[TDSBYBookEntry] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form 24Q Deduction Detail] (
	[SalDetailSrNo] [bigint] NULL,
	[Quarter] [nvarchar] (100) NULL,
	[ReturnType] [nvarchar] (100) NULL,
	[UnderSection] [nvarchar] (100) NULL,
	[SectionID] [bigint] NULL,
	[GrossAmount] [float] NULL,
	[QualifyingAmount] [float] NULL,
	[DeductibleAmount] [float] NULL,
	[DeductionFor] [nvarchar] (100) NULL,
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form 24Q Sal DetailNew] (
	[Quarter] [nvarchar] (100) NULL,
	[ReturnType] [nvarchar] (100) NULL,
	[SrNo] [bigint] NULL,
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[Mode] [nvarchar] (100) NULL,
	[EmployeePAN] [nvarchar] (100) NULL,
	[EmployeeName] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form 24Q TDS Details] (
	[Quarter] [nvarchar] (100) NULL,
	[ReturnType] [nvarchar] (100) NULL,
	[ChallanRowNo] [bigint] NULL,
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[DudecteeName] [nvarchar] (100) NULL,
	[DudecteePAN] [nvarchar] (100) NULL,
	[TotalTaxDeposited] [nvarchar] (100) NULL,
	[UpdationMode] [nvarchar] (100) NULL,
	[TDSdetail] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form 26Q Challan Details] (
	[SrNo] [bigint] NULL,
	[Quarter] [nvarchar] (100) NULL,
	[ReturnType] [nvarchar] (100) NULL,
	[SectionCode] [nvarchar] (100) NULL,
	[Interest] [float] NULL,
	[Other] [nvarchar] (100) NULL,
	[ChqNo] [nvarchar] (100) NULL,
	[BankBranchCode] [nvarchar] (100) NULL,
	[DateOfChallan] [nvarchar] (100) NULL,
	[ChallanNo] [nvarchar] (100) NULL,
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form 26Q TDS Details] (
	[Quarter] [nvarchar] (100) NULL,
	[ReturnType] [nvarchar] (100) NULL,
	[ChallanRowNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[AssesseeNo] [bigint] NULL,
	[UpdationMode] [nvarchar] (100) NULL,
	[DudecteePAN] [nvarchar] (100) NULL,
	[DudecteeName] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form 5A Basic Details] (
	[DeductorId] [bigint] NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[EstablishmentName] [nvarchar] (100) NULL,
	[EstabllishmentCode] [nvarchar] (100) NULL,
	[PostalAddr1] [nvarchar] (100) NULL,
	[PostalAddr2] [nvarchar] (100) NULL,
	[IndustryType] [nvarchar] (100) NULL,
	[FirstCommencementDate] [nvarchar] (25) NULL,
	[OwnerRun] [nvarchar] (100) NULL,
	[EmployerDesignation] [nvarchar] (100) NULL,
	[VerificationDate] [nvarchar] (25) NULL
)
GO

CREATE TABLE [dbo].[Form 5A Lesseess Details] (
	[DeductorId] [bigint] NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[Name] [nvarchar] (100) NULL,
	[LesseessAge] [nvarchar] (100) NULL,
	[LesseessFatherName] [nvarchar] (100) NULL,
	[LesseessResidentialAddr] [nvarchar] (100) NULL,
	[LesseessPositionDate] [nvarchar] (25) NULL
)
GO

CREATE TABLE [dbo].[Form 5A Manager Occupier Details] (
	[DeductorID] [bigint] NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[OccupierName] [nvarchar] (100) NULL,
	[OccupierAge] [nvarchar] (100) NULL,
	[OccupierFatherName] [nvarchar] (100) NULL,
	[OccupierResAddr] [nvarchar] (100) NULL,
	[OccupierPositionDate] [nvarchar] (25) NULL,
	[Status] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form 5A Owner Details] (
	[DeductorId] [bigint] NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[OwnerName] [nvarchar] (100) NULL,
	[OwnerAge] [nvarchar] (100) NULL,
	[OwnerStatus] [nvarchar] (100) NULL,
	[OwnerFatherName] [nvarchar] (100) NULL,
	[OwnerResidentialAddr] [nvarchar] (100) NULL,
	[OwnerPositionDate] [nvarchar] (25) NULL
)
GO

CREATE TABLE [dbo].[Form 5A Person Details] (
	[DeductorId] [bigint] NULL,
	[DeductorAsseesseeNo] [nvarchar] (100) NULL,
	[PersonName] [nvarchar] (100) NULL,
	[PersonAge] [nvarchar] (100) NULL,
	[PersonFatherName] [nvarchar] (100) NULL,
	[PersonResAdd] [nvarchar] (100) NULL,
	[PersonPositionDate] [nvarchar] (25) NULL
)
GO

CREATE TABLE [dbo].[Form 6A Basic Details] (
	[AssesseeNo] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[CurrencyPeriodFrom] [nvarchar] (100) NULL,
	[CurrencyPeriodTo] [nvarchar] (100) NULL,
	[EsttName] [nvarchar] (100) NULL,
	[EsttAddr1] [nvarchar] (100) NULL,
	[Esttaddr2] [nvarchar] (100) NULL,
	[EsttAddr3] [nvarchar] (100) NULL,
	[ContributionRate] [float] NULL,
	[CodeNO] [nvarchar] (100) NULL,
	[HigherRateMember] [nvarchar] (100) NULL,
	[Reconciliations] [nvarchar] (100) NULL,
	[AdmCharges] [float] NULL,
	[AggrgateContributions] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form 6A member Details] (
	[AssesseeNo] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[SrNo] [bigint] NULL,
	[AccNo] [nvarchar] (100) NULL,
	[MemberName] [nvarchar] (100) NULL,
	[Wages] [float] NULL,
	[EPF] [float] NULL,
	[EPfDiff] [float] NULL,
	[PensionFund] [float] NULL,
	[RefAdv] [float] NULL,
	[HigherContributionRate] [float] NULL,
	[Remarks] [nvarchar] (max) NULL,
	[EmployeeID] [bigint] NULL
)
GO

CREATE TABLE [dbo].[Form 6A Remittance Details] (
	[AssesseeNo] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[Month] [nvarchar] (100) NULL,
	[AcNo1] [float] NULL,
	[AcNo10] [float] NULL,
	[AcNo2] [float] NULL,
	[AcNo21] [float] NULL,
	[AcNo22] [float] NULL,
	[PaymentDate] [nvarchar] (25) NULL
)
GO

CREATE TABLE [dbo].[Form No 10] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[Month] [nvarchar] (100) NULL,
	[EstablishmentName] [nvarchar] (max) NULL,
	[EstablishmentAddr] [nvarchar] (max) NULL,
	[CodeNo] [nvarchar] (100) NULL,
	[GroupCode] [nvarchar] (100) NULL,
	[VerificationDate] [nvarchar] (25) NULL
)
GO

CREATE TABLE [dbo].[Form No 10 Info] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[Month] [nvarchar] (100) NULL,
	[SrNo] [int] NULL,
	[AccountNo] [nvarchar] (100) NULL,
	[EmployeeName] [nvarchar] (max) NULL,
	[FatherName] [nvarchar] (max) NULL,
	[LeavingDate] [nvarchar] (25) NULL,
	[ReasonForLeaving] [nvarchar] (max) NULL,
	[Remarks] [nvarchar] (max) NULL
)
GO

CREATE TABLE [dbo].[Form No 12A] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[MonthOfStatement] [nvarchar] (100) NULL,
	[EstablishmentStatus] [nvarchar] (100) NULL,
	[GroupCode] [nvarchar] (100) NULL,
	[CodeNo] [nvarchar] (100) NULL,
	[ContributionRate] [float] NULL,
	[Wages01] [float] NULL,
	[Wages10] [float] NULL,
	[Wages21] [float] NULL,
	[WorkerSharePayable1] [float] NULL,
	[EmployerSharePayable1] [float] NULL,
	[EmployerSharePayable2] [float] NULL,
	[EmployerSharePayable3] [float] NULL,
	[WorkerShareRemiteed] [nvarchar] (100) NULL,
	[EmployerShareRemitted1] [float] NULL,
	[EmployerShareRemitted2] [float] NULL,
	[EmployerShareRemiteed3] [float] NULL,
	[AdministrativeCharge1] [float] NULL,
	[AdministrativeCharge2] [float] NULL,
	[RemittedAdminCharge1] [float] NULL,
	[RemittedAdminCharge2] [float] NULL,
	[Remittancedate1] [nvarchar] (25) NULL,
	[RemittenceDate2] [nvarchar] (25) NULL,
	[RemittenceDate3] [nvarchar] (25) NULL,
	[TotalEmployees] [nvarchar] (100) NULL,
	[Contract] [nvarchar] (100) NULL,
	[Rest] [nvarchar] (100) NULL,
	[total] [float] NULL,
	[BankName1] [nvarchar] (150) NULL,
	[BankName2] [nvarchar] (150) NULL,
	[EPFLastMonthSubscriber] [nvarchar] (100) NULL,
	[EPFNewSubscriber] [nvarchar] (100) NULL,
	[EPFLeftSubscriber] [nvarchar] (100) NULL,
	[EPFTotalSubscriber] [nvarchar] (100) NULL,
	[PSLastSubscriber] [nvarchar] (100) NULL,
	[PSNewSubscriber] [nvarchar] (100) NULL,
	[PSLeftSubscriber] [nvarchar] (100) NULL,
	[PSTotalSubscriber] [nvarchar] (100) NULL,
	[EDLILastSubscriber] [nvarchar] (100) NULL,
	[EDLINewSubscriber] [nvarchar] (100) NULL,
	[EDLILeftSubscriber] [nvarchar] (100) NULL,
	[EDLITotalSubscriber] [nvarchar] (100) NULL,
	[EsttName1] [nvarchar] (150) NULL,
	[EsttName2] [nvarchar] (150) NULL,
	[RegionOffice] [nvarchar] (100) NULL,
	[WorkerEPSShare1] [float] NULL,
	[WorkerEPSShare2] [float] NULL
)
GO

CREATE TABLE [dbo].[Form No 16 TDS] (
	[FormSrNo] [nvarchar] (100) NULL,
	[TDSFormSrNo] [nvarchar] (100) NULL,
	[TDS] [float] NULL,
	[SalTDS] [float] NULL,
	[Surcharge] [float] NULL,
	[SalSC] [nvarchar] (100) NULL,
	[EducationCess] [float] NULL,
	[SalEC] [nvarchar] (100) NULL,
	[TotalTaxDeposited] [nvarchar] (100) NULL,
	[SalTotalTDS] [float] NULL,
	[ChqNo] [nvarchar] (100) NULL,
	[BankBranchCode] [nvarchar] (100) NULL,
	[DateOfChallan] [nvarchar] (100) NULL,
	[ChallanNo] [nvarchar] (100) NULL,
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form No 16A] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[FormSrNo] [nvarchar] (100) NULL,
	[Form16] [float] NULL,
	[SectionCode] [nvarchar] (100) NULL,
	[Quarter] [nvarchar] (100) NULL,
	[PayeeName] [nvarchar] (100) NULL,
	[PayeeAdd1] [nvarchar] (100) NULL,
	[PayeeAdd2] [nvarchar] (100) NULL,
	[PayeeAdd3] [nvarchar] (100) NULL,
	[PayeePAN] [nvarchar] (100) NULL,
	[PeriodFrom] [nvarchar] (25) NULL,
	[PeriodTo] [nvarchar] (25) NULL,
	[Date] [nvarchar] (25) NULL,
	[Place] [nvarchar] (100) NULL,
	[FullName] [nvarchar] (75) NULL,
	[Designation] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form No 19 Details] (
	[AssesseeNo] [bigint] NULL,
	[MemberName] [nvarchar] (100) NULL,
	[FatherName] [nvarchar] (100) NULL,
	[EsttName] [nvarchar] (100) NULL,
	[EsttAddr1] [nvarchar] (100) NULL,
	[EsttAddr2] [nvarchar] (100) NULL,
	[PFAccountNo] [nvarchar] (100) NULL,
	[ServiceLeavingDate] [nvarchar] (25) NULL,
	[ReasonForLeavingService] [nvarchar] (100) NULL,
	[PostalAddrName] [nvarchar] (100) NULL,
	[PostalAddrFatherName] [nvarchar] (100) NULL,
	[PostalAddr1] [nvarchar] (100) NULL,
	[PostalAddr2] [nvarchar] (100) NULL,
	[PostalAddr3] [nvarchar] (100) NULL,
	[PostalPin] [nvarchar] (100) NULL,
	[RemittanceMode] [nvarchar] (100) NULL,
	[SBAccNo] [nvarchar] (100) NULL,
	[BankName] [nvarchar] (100) NULL,
	[BranchName] [nvarchar] (100) NULL,
	[BranchAddr1] [nvarchar] (100) NULL,
	[BranchAddr2] [nvarchar] (100) NULL,
	[BranchAddr3] [nvarchar] (100) NULL,
	[InformationDate] [nvarchar] (25) NULL,
	[InformationDesignation] [nvarchar] (100) NULL,
	[InformationEncl] [nvarchar] (100) NULL,
	[NonEmployementDate] [nvarchar] (25) NULL,
	[AdvancedRs] [nvarchar] (100) NULL,
	[AdvancedRs1] [float] NULL,
	[SRO] [nvarchar] (100) NULL,
	[UnderRs] [nvarchar] (100) NULL,
	[PINo] [nvarchar] (100) NULL,
	[MOAccNo] [nvarchar] (100) NULL,
	[Section] [nvarchar] (100) NULL,
	[PassedPay1] [float] NULL,
	[Passedpay2] [float] NULL,
	[MOComm] [nvarchar] (100) NULL,
	[NetCommAmt] [float] NULL,
	[MODate] [nvarchar] (25) NULL,
	[ChqNo] [nvarchar] (100) NULL,
	[ChqDate] [nvarchar] (25) NULL,
	[DebtItemNo] [nvarchar] (100) NULL,
	[Remarks] [nvarchar] (max) NULL
)
GO

CREATE TABLE [dbo].[Form No 24Q] (
	[Quarter] [nvarchar] (100) NULL,
	[ReturnType] [nvarchar] (100) NULL,
	[PreviousRRRNo] [nvarchar] (100) NULL,
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form No 5 Basic Info] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[Month] [nvarchar] (100) NULL,
	[EstablishmentName] [nvarchar] (100) NULL,
	[EstablishmentAddr] [nvarchar] (100) NULL,
	[CodeNo] [nvarchar] (100) NULL,
	[GroupCode] [nvarchar] (100) NULL,
	[VerificationDate] [nvarchar] (25) NULL,
	[RegionCode] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Form No 5 Info] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[Month] [nvarchar] (100) NULL,
	[SrNo] [bigint] NULL,
	[AccountNo] [nvarchar] (100) NULL,
	[EmployeeName] [nvarchar] (100) NULL,
	[FatherName] [nvarchar] (100) NULL,
	[DateOfBirth] [nvarchar] (100) NULL,
	[Sex] [nvarchar] (100) NULL,
	[JoiningDate] [nvarchar] (25) NULL,
	[PeriodOfService] [nvarchar] (100) NULL,
	[Remarks] [nvarchar] (max) NULL,
	[FormSrNo] [nvarchar] (100) NULL,
	[BankAccountNo] [nvarchar] (100) NULL,
	[BranchName] [nvarchar] (100) NULL,
	[NameofBank] [nvarchar] (100) NULL,
	[Address1] [nvarchar] (100) NULL,
	[Address2] [nvarchar] (100) NULL,
	[City] [nvarchar] (100) NULL,
	[District] [nvarchar] (100) NULL,
	[State] [nvarchar] (100) NULL,
	[Pin] [nvarchar] (100) NULL,
	[InterWorker] [nvarchar] (100) NULL,
	[MobileNo] [nvarchar] (100) NULL,
	[FatherHusband] [nvarchar] (100) NULL,
	[MaritalStatus] [nvarchar] (100) NULL,
	[EstablishmentName] [nvarchar] (100) NULL,
	[EstablishmentAddr] [nvarchar] (100) NULL,
	[CodeNo] [nvarchar] (100) NULL,
	[GroupCode] [nvarchar] (100) NULL,
	[VerificationDate] [nvarchar] (25) NULL,
	[RegionCode] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[FormIIIB] (
	[DeductorID] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[ReturnMonth] [nvarchar] (100) NULL,
	[ReturnType] [nvarchar] (100) NULL,
	[Branch] [nvarchar] (100) NULL,
	[WhetherFirstReturn] [nvarchar] (100) NULL,
	[WhetherLastReturn] [nvarchar] (100) NULL,
	[Location] [nvarchar] (100) NULL,
	[PeriodicityOfReturn] [nvarchar] (100) NULL,
	[TIN] [nvarchar] (100) NULL,
	[MVATTIN] [nvarchar] (100) NULL,
	[EmployerEmail] [nvarchar] (100) NULL,
	[PeriodFrom] [nvarchar] (100) NULL,
	[PeriodTo] [nvarchar] (100) NULL,
	[TaxPayerName] [nvarchar] (100) NULL,
	[PTRCNo] [nvarchar] (100) NULL,
	[GRN] [nvarchar] (100) NULL,
	[TotalTaxPayable] [float] NULL,
	[DifferAmtPaid] [float] NULL,
	[InterestAmt] [float] NULL,
	[Penalty] [float] NULL,
	[LateFee] [float] NULL,
	[ExceesPaid] [float] NULL,
	[NetAmtPayable] [float] NULL,
	[AmtAlreadyPaid] [float] NULL,
	[BallanceOrRefund] [float] NULL,
	[VerName] [nvarchar] (100) NULL,
	[Designation] [nvarchar] (50) NULL,
	[Email] [nvarchar] (100) NULL,
	[FormDate] [nvarchar] (10) NULL,
	[FormPlace] [nvarchar] (50) NULL
)
GO

CREATE TABLE [dbo].[FormIIIB_Challan] (
	[DeductorID] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[ReturnMonth] [nvarchar] (100) NULL,
	[ReturnType] [nvarchar] (100) NULL,
	[Branch] [nvarchar] (100) NULL,
	[CIN] [nvarchar] (100) NULL,
	[Amt] [float] NULL,
	[PaymentDate] [nvarchar] (25) NULL,
	[BankName] [nvarchar] (100) NULL,
	[BranchName] [nvarchar] (100) NULL,
	[Challan] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[FormIIIB_Computation] (
	[DeductorID] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[ReturnMonth] [nvarchar] (100) NULL,
	[ReturnType] [nvarchar] (100) NULL,
	[Branch] [nvarchar] (100) NULL,
	[EmpMar] [nvarchar] (100) NULL,
	[EmpApr] [nvarchar] (100) NULL,
	[EmpMay] [nvarchar] (100) NULL,
	[EmpJun] [nvarchar] (100) NULL,
	[EmpJul] [nvarchar] (100) NULL,
	[EmpAug] [nvarchar] (100) NULL,
	[EmpSep] [nvarchar] (100) NULL,
	[EmpOct] [nvarchar] (100) NULL,
	[EmpNov] [nvarchar] (100) NULL,
	[EmpDec] [nvarchar] (100) NULL,
	[EmpJan] [nvarchar] (100) NULL,
	[EmpFeb] [nvarchar] (100) NULL,
	[Computation] [nvarchar] (100) NULL,
	[Slab] [nvarchar] (100) NULL,
	[TotalEmp] [nvarchar] (100) NULL,
	[TptalAmt] [float] NULL
)
GO

CREATE TABLE [dbo].[FormNo16 Corporate] (
	[DeductorAssesseeNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[FormNo16New] (
	[DeductorName] [nvarchar] (100) NULL,
	[DeductorAddr] [nvarchar] (100) NULL,
	[DeductorPAN] [nvarchar] (100) NULL,
	[DeductorTAN] [nvarchar] (100) NULL,
	[DeducteeName] [nvarchar] (100) NULL,
	[DeducteeAddr] [nvarchar] (100) NULL,
	[DeducteePAN] [nvarchar] (100) NULL,
	[CITAddr] [nvarchar] (100) NULL,
	[CITCity] [nvarchar] (100) NULL,
	[CITPin] [nvarchar] (100) NULL,
	[AssessmentYear] [nvarchar] (100) NULL,
	[PeriodFrom] [nvarchar] (100) NULL,
	[PeriodTo] [nvarchar] (100) NULL,
	[Place] [nvarchar] (100) NULL,
	[Designation] [nvarchar] (100) NULL,
	[DateVer] [nvarchar] (100) NULL,
	[FullName] [nvarchar] (100) NULL,
	[DeductorId] [bigint] NULL,
	[AmountInWords] [nvarchar] (100) NULL,
	[SrNo] [bigint] NULL,
	[ALL] [nvarchar] (100) NULL,
	[DeducteeId] [bigint] NULL
)
GO

CREATE TABLE [dbo].[HouseProperty] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[NoProperty] [int] NULL,
	[NoUnits] [int] NULL,
	[ArrearsRent] [float] NULL,
	[UnrealisedRent] [float] NULL,
	[HPShareFromAOP] [float] NULL,
	[HPShareFromAOPDesc] [nvarchar] (100) NULL,
	[HPTDS] [float] NULL
)
GO

CREATE TABLE [dbo].[HPStandard] (
	[Interest] [float] NULL,
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[PropertyType] [int] NULL,
	[strPropertyType] [nvarchar] (100) NULL,
	[Address] [nvarchar] (100) NULL,
	[City] [nvarchar] (100) NULL,
	[State] [nvarchar] (100) NULL,
	[PIN] [nvarchar] (100) NULL,
	[PercentLetOut] [nvarchar] (10) NULL,
	[PercentSO] [nvarchar] (10) NULL,
	[PercentBuss] [nvarchar] (10) NULL,
	[Rent] [float] NULL,
	[ResonableRent] [float] NULL,
	[MunicipalTax] [float] NULL,
	[NetAnnualValue] [float] NULL,
	[OtherDeduction] [float] NULL,
	[OtherDeductionAmount] [float] NULL,
	[PreConstInt] [float] NULL,
	[TenantName] [nvarchar] (100) NULL,
	[TenantPAN] [nvarchar] (100) NULL,
	[IntRate] [nvarchar] (100) NULL,
	[CapBorrowedDuring] [int] NULL
)
GO

CREATE TABLE [dbo].[IncomeHeads] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[Heads] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Investment80CCE] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[DataFlag] [int] NULL,
	[Investment] [int] NULL,
	[InvestmentDesc] [nvarchar] (80) NULL,
	[InvestmentAmt] [float] NULL
)
GO

CREATE TABLE [dbo].[Leaves Pattern] (
	[DeductorAssesseeNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[LicenseDetails] (
	[TPCRN] [nvarchar] (100) NULL,
	[Location] [nvarchar] (100) NULL,
	[SiteKey] [nvarchar] (100) NULL,
	[SurrenderDate] [nvarchar] (25) NULL,
	[ActivationCycleNo] [int] NULL,
	[ProductName] [nvarchar] (100) NULL,
	[PCName] [nvarchar] (100) NULL,
	[UnlimitedClientFlag] [bit] NULL,
	[EmployeeStrength] [int] NULL,
	[VisibleModules] [nvarchar] (100) NULL,
	[RenewalDue] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[LicenseProducts] (
	[ProductName] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Login Details] (
	[UserID] [nvarchar] (100) NULL,
	[Password] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Organisation Logo Details] (
	[DeductorAssesseeNo] [bigint] NULL,
	[OrganisationLogo] [image] NULL
)
GO

CREATE TABLE [dbo].[Other Client Details] (
	[EntryDate] [nvarchar] (25) NULL,
	[DeductorID] [bigint] NULL,
	[FirstName] [nvarchar] (100) NULL,
	[GroupName] [nvarchar] (100) NULL,
	[Ward] [nvarchar] (100) NULL,
	[OtherID] [bigint] NULL,
	[Other Client Return Status Info] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[OthIncome] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[MinorNo] [nvarchar] (100) NULL,
	[OthIncomeSource] [nvarchar] (100) NULL,
	[strOthIncomeSource] [nvarchar] (100) NULL,
	[OthIncExpenses] [nvarchar] (100) NULL,
	[OthIncExpensesDesc] [nvarchar] (100) NULL,
	[OthIncTaxable] [nvarchar] (100) NULL,
	[OthIncTDS] [float] NULL,
	[OthIncOthInfo] [nvarchar] (100) NULL,
	[OtherDesc2] [float] NULL,
	[OtherIncome2] [float] NULL,
	[OtherDesc1] [float] NULL,
	[OtherIncome1] [float] NULL,
	[OthIncome] [float] NULL
)
GO

CREATE TABLE [dbo].[Password For Deletion] (
	[Password] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[PayscaleModifiedLog] (
	[RevisionWEFDate] [nvarchar] (25) NULL,
	[DeductorId] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[MonthNo] [int] NULL,
	[IncremenrDuration] [nvarchar] (100) NULL,
	[IncrementSlab] [nvarchar] (100) NULL,
	[PayScaleRange] [nvarchar] (100) NULL,
	[GrossSalary] [float] NULL,
	[PayGrade] [nvarchar] (100) NULL,
	[ForMonth] [nvarchar] (100) NULL,
	[EmpId] [bigint] NULL,
	[EmpCode] [nvarchar] (100) NULL,
	[EmpName] [nvarchar] (100) NULL,
	[TotalSalary] [float] NULL,
	[LastModifiedBy] [nvarchar] (100) NULL,
	[LastModifiedOn] [datetime] NULL,
	[Remark] [nvarchar] (max) NULL
)
GO

CREATE TABLE [dbo].[PF Form 10C] (
	[EmployeeAssesseeNo] [bigint] NULL,
	[GroupNo] [nvarchar] (100) NULL,
	[SerialNo] [nvarchar] (100) NULL,
	[MemberName] [nvarchar] (100) NULL,
	[Dob] [nvarchar] (25) NULL,
	[FatherName] [nvarchar] (100) NULL,
	[HusbandName] [nvarchar] (100) NULL,
	[EstblishmentName] [nvarchar] (100) NULL,
	[EsttAddr1] [nvarchar] (100) NULL,
	[EsttAddr2] [nvarchar] (100) NULL,
	[SROCode] [nvarchar] (100) NULL,
	[EsttCode] [nvarchar] (100) NULL,
	[PFAccountNo] [nvarchar] (100) NULL,
	[LaevingDate] [nvarchar] (25) NULL,
	[ReasonForLeaving] [nvarchar] (100) NULL,
	[TelNo] [nvarchar] (100) NULL,
	[Mobno] [nvarchar] (100) NULL,
	[AddressName] [nvarchar] (100) NULL,
	[AddressFather] [nvarchar] (100) NULL,
	[Address3] [nvarchar] (100) NULL,
	[Address4] [nvarchar] (100) NULL,
	[Address5] [nvarchar] (100) NULL,
	[PinCode] [nvarchar] (100) NULL,
	[AcceptLieuOfWithdrawal] [nvarchar] (100) NULL,
	[DateOfDeath] [nvarchar] (100) NULL,
	[PostalModeRemitance] [nvarchar] (100) NULL,
	[AccountPayeeRemittance] [nvarchar] (100) NULL,
	[SBAccountNo] [nvarchar] (100) NULL,
	[BankName] [nvarchar] (100) NULL,
	[BranchName] [nvarchar] (100) NULL,
	[BranchAddr] [nvarchar] (100) NULL,
	[PPONO] [nvarchar] (100) NULL,
	[EPSIssued] [nvarchar] (100) NULL,
	[Date1] [float] NULL,
	[AdvancedRS] [nvarchar] (100) NULL,
	[AdvancedRsInWord] [nvarchar] (100) NULL,
	[WagesOn151195] [float] NULL,
	[WagesOnExit] [nvarchar] (100) NULL,
	[PeriodOfContributoryService] [nvarchar] (100) NULL,
	[Year] [nvarchar] (100) NULL,
	[MonthName] [nvarchar] (100) NULL,
	[NoofDays] [float] NULL,
	[CommissionerRs] [nvarchar] (100) NULL,
	[PINo] [nvarchar] (100) NULL,
	[AdnacedDate] [nvarchar] (25) NULL,
	[MONo] [nvarchar] (100) NULL,
	[PassedpaymentRs] [nvarchar] (100) NULL,
	[PassedPaymentInWords] [nvarchar] (100) NULL,
	[MOCommission] [float] NULL,
	[NetAmountPaidByMO] [nvarchar] (100) NULL,
	[CashChequeNo] [nvarchar] (100) NULL,
	[CashChequeDate] [nvarchar] (25) NULL,
	[PensionControlNo] [nvarchar] (100) NULL,
	[PensionIssuedOn] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[PF Form 10C Claimant Details] (
	[EmployeeAssesseeNo] [bigint] NULL,
	[Name] [nvarchar] (100) NULL,
	[RelationShip] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[PF Form 10C Claimants After 58Year] (
	[EmployeeAssesseeNo] [bigint] NULL,
	[Name] [nvarchar] (100) NULL,
	[RelationShip] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[PF Form 10C Family details] (
	[EmployeeAssesseeNo] [bigint] NULL,
	[Name] [nvarchar] (100) NULL,
	[DOB] [nvarchar] (25) NULL,
	[RelationShip] [nvarchar] (100) NULL,
	[GuardianName] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[PF Form 10C Nominee Details] (
	[EmployeeAssesseeNo] [bigint] NULL,
	[Name] [nvarchar] (100) NULL,
	[DOB] [nvarchar] (25) NULL,
	[RelationShip] [nvarchar] (100) NULL,
	[GuardianName] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[ProfessionTax] (
	[AssesseeNo] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[ReturnPeriod] [nvarchar] (100) NULL,
	[AssesseeName] [nvarchar] (100) NULL,
	[Address1] [nvarchar] (100) NULL,
	[Address2] [nvarchar] (100) NULL,
	[CertificateNo] [nvarchar] (100) NULL,
	[BSTRCNO] [nvarchar] (100) NULL,
	[TaxAmount] [float] NULL,
	[InterestAmount] [float] NULL,
	[LessExcessTaxPaid] [float] NULL,
	[NetAmountPayable] [float] NULL,
	[PeriodFrom] [smalldatetime] NULL,
	[PeriodTo] [smalldatetime] NULL,
	[PeriodFrom_PARTB] [smalldatetime] NULL,
	[PeriodTo_PARTB] [smalldatetime] NULL,
	[Emp3500] [float] NULL,
	[Emp5000] [float] NULL,
	[Emp7500] [float] NULL,
	[Emp10000] [float] NULL,
	[EmpGrtThn10000] [float] NULL,
	[Branch] [nvarchar] (100) NULL,
	[LocOfPTOff] [nvarchar] (100) NULL,
	[GRN] [nvarchar] (100) NULL,
	[TIN] [nvarchar] (100) NULL,
	[TypeOfPayment] [nvarchar] (100) NULL,
	[BankName] [nvarchar] (100) NULL,
	[BranchName] [nvarchar] (100) NULL,
	[Emp2500] [float] NULL
)
GO

CREATE TABLE [dbo].[ProfTaxNoOfEmployees] (
	[AssesseeNo] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[ReturnPeriod] [nvarchar] (100) NULL,
	[Total2500] [float] NULL,
	[Total3500] [float] NULL,
	[Total5000] [float] NULL,
	[Total10000] [float] NULL,
	[TotalBeyond10000] [float] NULL,
	[intRowID] [nvarchar] (100) NULL,
	[Branch] [nvarchar] (100) NULL,
	[DoNotExceed2500] [bit] NULL,
	[DoNotExcedd2500To3500] [bit] NULL,
	[DoNotExceed3500To5000] [bit] NULL,
	[DoNotExceed5000To10000] [bit] NULL,
	[DonotExceed10000] [float] NULL
)
GO

CREATE TABLE [dbo].[PT Slabs Details] (
	[ToRs] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[FromRs] [nvarchar] (100) NULL,
	[PtPayable] [nvarchar] (100) NULL,
	[intRowNO] [nvarchar] (100) NULL,
	[State] [nvarchar] (100) NULL,
	[FinancialYear] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[PurchaserInfo] (
	[Name] [nvarchar] (100) NULL,
	[PurchaserId] [bigint] NULL,
	[DeductorId] [bigint] NULL,
	[EntryDate] [nvarchar] (25) NULL,
	[Group] [nvarchar] (100) NULL,
	[City] [nvarchar] (100) NULL,
	[PAN] [nvarchar] (100) NULL,
	[CellNo] [nvarchar] (100) NULL,
	[MarkForSMS] [int] NULL,
	[Branch] [nvarchar] (100) NULL,
	[Ward] [nvarchar] (100) NULL,
	[State] [nvarchar] (100) NULL,
	[ResStatus] [nvarchar] (100) NULL,
	[Status] [nvarchar] (100) NULL,
	[District] [nvarchar] (100) NULL,
	[PIN] [nvarchar] (100) NULL,
	[Phone] [nvarchar] (100) NULL,
	[Email] [nvarchar] (100) NULL,
	[DeducteeDetails] [nvarchar] (100) NULL,
	[AssesseeNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[Report Check Table] (
	[EmployeeID] [bigint] NULL,
	[Name] [nvarchar] (100) NULL,
	[Amount] [float] NULL,
	[AmtInWords] [nvarchar] (100) NULL,
	[Date] [nvarchar] (25) NULL
)
GO

CREATE TABLE [dbo].[Report Monthly Basic Details] (
	[EmployeeID] [bigint] NULL,
	[EmployeeName] [nvarchar] (100) NULL,
	[Designation] [nvarchar] (100) NULL,
	[Location] [nvarchar] (100) NULL,
	[WorkingDays] [float] NULL,
	[PresentDays] [float] NULL,
	[Leaves] [float] NULL,
	[PaymentDate] [nvarchar] (25) NULL,
	[PaymentMode] [nvarchar] (100) NULL,
	[PFNo] [nvarchar] (100) NULL,
	[TDS] [float] NULL,
	[LoanInstallment] [nvarchar] (100) NULL,
	[Surcharge] [float] NULL,
	[EC] [float] NULL,
	[Advance] [float] NULL,
	[GrossEarning] [nvarchar] (100) NULL,
	[ExempUs10] [float] NULL,
	[DedUs16iii] [float] NULL,
	[Dedus80] [float] NULL,
	[DedUChVIA] [nvarchar] (100) NULL,
	[HSgLoanInt] [nvarchar] (100) NULL,
	[Tax] [float] NULL,
	[TaxRecovered] [nvarchar] (100) NULL,
	[TDSType] [nvarchar] (100) NULL,
	[EmpID] [nvarchar] (100) NULL,
	[EmployeeClass] [nvarchar] (100) NULL,
	[EmpBankAccNo] [nvarchar] (100) NULL,
	[NoOfShift] [float] NULL,
	[ShiftApplicable] [nvarchar] (100) NULL,
	[ExtraWorkingDays] [float] NULL,
	[NoOfWeekDays] [float] NULL,
	[Department] [nvarchar] (100) NULL,
	[PayslipInstruction] [nvarchar] (max) NULL,
	[NoOfPaidDays] [float] NULL,
	[PaidHolidays] [float] NULL,
	[LayOff] [float] NULL,
	[CalendarDays] [float] NULL,
	[SalaryReceivedDays] [float] NULL,
	[LeaveName] [nvarchar] (100) NULL,
	[LeaveAvailable] [float] NULL,
	[LeaveUtilised] [float] NULL,
	[LeaveBalance] [float] NULL,
	[BankBranchName] [nvarchar] (100) NULL,
	[ESICNO] [nvarchar] (100) NULL,
	[UAN] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[Report Monthly Deduction Table] (
	[DeductorAssesseeNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[Report Monthly Salary Details] (
	[EmployeeID] [bigint] NULL,
	[IncomeHead] [nvarchar] (100) NULL,
	[Income] [float] NULL,
	[DeductionHead] [nvarchar] (100) NULL,
	[Deduction] [float] NULL,
	[YtoDFig] [nvarchar] (100) NULL,
	[YtoDDeduction] [float] NULL
)
GO

CREATE TABLE [dbo].[ReportFormNo16New] (
	[FormNo16A] [nvarchar] (100) NULL,
	[DeductorName] [nvarchar] (100) NULL,
	[DeductorAddr] [nvarchar] (100) NULL,
	[DeductorPAN] [nvarchar] (100) NULL,
	[DeductorTAN] [nvarchar] (100) NULL,
	[DeducteeName] [nvarchar] (100) NULL,
	[DeducteeAddr] [nvarchar] (100) NULL,
	[DeducteePAN] [nvarchar] (100) NULL,
	[CITAddr] [nvarchar] (100) NULL,
	[CITCity] [nvarchar] (100) NULL,
	[CITPin] [nvarchar] (100) NULL,
	[AssessmentYear] [nvarchar] (100) NULL,
	[PeriodFrom] [nvarchar] (100) NULL,
	[PeriodTo] [nvarchar] (100) NULL,
	[Place] [nvarchar] (100) NULL,
	[Designation] [nvarchar] (100) NULL,
	[DateVer] [nvarchar] (100) NULL,
	[FullName] [nvarchar] (100) NULL,
	[DeductorId] [bigint] NULL,
	[AmountInWords] [nvarchar] (100) NULL,
	[DeducteeId] [bigint] NULL
)
GO

CREATE TABLE [dbo].[SalAllowances] (
	[DataFlag] [int] NULL,
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[SalComponent] [int] NULL,
	[strSalComponent] [nvarchar] (30) NULL,
	[OtherInfo] [int] NULL,
	[Months] [int] NULL,
	[Amount] [float] NULL,
	[Total] [float] NULL
)
GO

CREATE TABLE [dbo].[Salary Exempt Details] (
	[ExemptStatus] [nvarchar] (100) NULL,
	[ExemptIncomeName] [nvarchar] (100) NULL,
	[ExemptIncomePercentage] [float] NULL,
	[ExemptIncome] [float] NULL,
	[FY] [nvarchar] (100) NULL,
	[AssesseeNo] [bigint] NULL
)
GO

CREATE TABLE [dbo].[SalDetail] (
	[AssesseeNo] [bigint] NULL,
	[AY] [nvarchar] (100) NULL,
	[SalaryDetail] [nvarchar] (100) NULL,
	[HRA1] [float] NULL,
	[HRA2] [float] NULL,
	[HRAM1] [int] NULL,
	[HRAM2] [int] NULL,
	[ProfTax] [float] NULL,
	[RentPaid1] [float] NULL,
	[RentPaid2] [float] NULL,
	[RentPaidM1] [int] NULL,
	[RentPaidM2] [int] NULL,
	[RentedHouse] [int] NULL,
	[SalFromForm16] [float] NULL,
	[SalTDS] [float] NULL
)
GO

CREATE TABLE [dbo].[TaxesFromEmployements] (
	[AssesseeNo] [bigint] NULL,
	[FY] [nvarchar] (100) NULL,
	[ReturnPeriod] [nvarchar] (100) NULL,
	[NoOfEmployees] [nvarchar] (100) NULL,
	[TaxDeducted] [nvarchar] (100) NULL,
	[intRowID] [nvarchar] (100) NULL,
	[Branch] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[TCS Transaction Entry Table] (
	[DeductionDate] [nvarchar] (25) NULL,
	[FY] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[PurchaserName] [nvarchar] (100) NULL,
	[PaymentDate] [nvarchar] (25) NULL,
	[AmountPaid] [float] NULL,
	[CustomeRateStatus] [nvarchar] (100) NULL,
	[CustomRate] [float] NULL,
	[Rate] [float] NULL,
	[IncomeTax] [float] NULL,
	[Surcharge] [float] NULL,
	[EC] [float] NULL,
	[TotalTDS] [float] NULL,
	[PurchaserPAN] [nvarchar] (100) NULL,
	[ChallanID] [bigint] NULL,
	[PurchaserID] [bigint] NULL,
	[ChallanFlag] [int] NULL,
	[AmountAfterTDS] [float] NULL,
	[Transaction] [nvarchar] (100) NULL,
	[TransactionID] [bigint] NULL,
	[FormType] [nvarchar] (100) NULL,
	[PurchaserStatus] [nvarchar] (100) NULL,
	[Section] [nvarchar] (100) NULL,
	[SectionDetails] [nvarchar] (100) NULL,
	[TotalValueOfPurchase] [float] NULL,
	[AddSurcharge] [int] NULL,
	[PaidByBookEntry] [nvarchar] (100) NULL,
	[ReasonForLowerDeduction] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[TDS Authority Details] (
	[DeductorAssesseeNo] [bigint] NULL,
	[PersonResponsibleName] [nvarchar] (100) NULL,
	[PersonResponsibleDesignation] [nvarchar] (100) NULL,
	[PRFlatNo] [nvarchar] (100) NULL,
	[PRBuilding] [nvarchar] (100) NULL,
	[PRRoad] [nvarchar] (100) NULL,
	[PRArea] [nvarchar] (100) NULL,
	[PRCity] [nvarchar] (100) NULL,
	[PRState] [nvarchar] (100) NULL,
	[PRPIN] [nvarchar] (100) NULL,
	[PRSTD] [nvarchar] (100) NULL,
	[PRTelephoneNo] [nvarchar] (100) NULL,
	[PREmail] [nvarchar] (100) NULL,
	[PRPAN] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[TDS Computation Acknowledgment Nos] (
	[DeductorAssesseeNo] [bigint] NULL,
	[Quarter] [nvarchar] (100) NULL,
	[FY] [nvarchar] (100) NULL,
	[AckNo] [nvarchar] (100) NULL,
	[FormSRNO] [nvarchar] (100) NULL
)
GO

CREATE TABLE [dbo].[TDS Other Than Salary Computation Details] (
	[DeductionDate] [nvarchar] (25) NULL,
	[FY] [nvarchar] (100) NULL,
	[DeducteeName] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL,
	[PaymentDate] [nvarchar] (25) NULL,
	[AmtPaidCredited] [nvarchar] (100) NULL,
	[RateChangedStatus] [nvarchar] (100) NULL,
	[ChangedRate] [float] NULL,
	[TDSRate] [float] NULL,
	[Tax] [float] NULL,
	[Surcharge] [float] NULL,
	[EC] [float] NULL,
	[TotalTDS] [float] NULL,
	[DeducteePAN] [nvarchar] (100) NULL,
	[ChllanID] [bigint] NULL,
	[DeducteeID] [bigint] NULL,
	[ChallanFlag] [int] NULL,
	[NatureOfPayment] [nvarchar] (100) NULL,
	[AmtAfterTDS] [float] NULL,
	[Transaction] [nvarchar] (100) NULL,
	[TransactionID] [bigint] NULL,
	[FormType] [nvarchar] (100) NULL,
	[DeducteeStatus] [nvarchar] (100) NULL,
	[PaymentDescription] [nvarchar] (100) NULL,
	[SectionDetails] [nvarchar] (100) NULL,
	[BookEntry] [nvarchar] (100) NULL,
	[ReasonForNonDeduction] [nvarchar] (100) NULL,
	[SurchargeApplicable] [int] NULL
)
GO

CREATE TABLE [dbo].[Work Status Info] (
	[DeductorAssesseeNo] [bigint] NULL,
	[EmployeeID] [bigint] NULL,
	[Fy] [nvarchar] (100) NULL,
	[WorkStatus] [nvarchar] (100) NULL,
	[DeducteeID] [bigint] NULL,
	[PurchaserID] [bigint] NULL
)
GO

CREATE TABLE [dbo].[Working Status] (
	[DedeductorAssesseeNo] [bigint] NULL,
	[DeducteeStatus] [nvarchar] (100) NULL,
	[Status] [nvarchar] (100) NULL,
	[Color] [nvarchar] (100) NULL,
	[DeductorAssesseeNo] [bigint] NULL
)
GO

INSERT INTO [DatabaseVersion] ([Version], [Major], [Minor]) VALUES ('8.0.0', 0, 0)
GO
