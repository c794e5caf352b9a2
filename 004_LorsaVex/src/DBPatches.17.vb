' Brings the database reached through cnTpForms up to schema level 11.1.0 by running a fixed
' sequence of DDL statements. The statements create new Form 16, report, wage and PF tables, add
' columns to payroll, attendance and TDS/TCS tables, and widen several text columns. Every
' statement takes the same three steps on the shared DBUpdatestring and DBUpdateCommand variables:
' set the SQL text, wrap it in a new SqlCommand with no timeout, and execute it. Because errors
' are resumed past, a failing statement is skipped and the rest still run, so a partly patched
' database can be patched again. The last batch rewrites DatabaseVersion whether or not the
' earlier statements succeeded.
Partial Module DBPatches

    Public Sub UpdateDatabaseFrom110()

        ' Any runtime error, such as SQL Server refusing a CREATE TABLE for a table that already
        ' exists or an ADD for a column already present, moves execution on to the next statement.
        ' Err is never read in this procedure, so a failure leaves no trace here and the caller
        ' cannot tell which statements took effect.
        On Error Resume Next

        ' The first new Form 16 table. Like every CREATE TABLE here, it has no key and all columns
        ' nullable, so rows may be inserted with any subset of values. AY is nvarchar(4), so a
        ' value longer than four characters is rejected on insert.
        DBUpdatestring = "CREATE TABLE [dbo].[Form16DedUnderSection10]([AssesseeNo] [bigint] NULL,[AY] [nvarchar](4) NULL,[FormSrNo] [bigint] NULL,[Description] [nvarchar](150) NULL,[Amount] [float] NULL) ON [PRIMARY]"
        ' A fresh SqlCommand is built on cnTpForms for every statement, so the connection must
        ' already be open when this procedure starts. If it is closed, each ExecuteNonQuery
        ' throws, the error is resumed past, and nothing at all is changed, including the version
        ' row.
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        ' A CommandTimeout of 0 makes ADO.NET wait with no limit. A long-running ALTER on a large
        ' table is therefore never cut off, but a blocked statement also holds the procedure until
        ' the lock clears.
        DBUpdateCommand.CommandTimeout = 0
        ' ExecuteNonQuery runs the DDL at once. Each statement stands in its own implicit
        ' transaction, so ones that succeeded stay applied even if a later one fails.
        DBUpdateCommand.ExecuteNonQuery()

        ' This table is keyed only by EmployeeID, with no AssesseeNo or AY column, so it cannot
        ' tell the rows of different deductors or years apart by itself.
        DBUpdatestring = "CREATE TABLE [dbo].[Form16newOtherDeductions](	[EmployeeID] [bigint] NULL,	[Section] [nvarchar](20) NULL,	[GrossAmount] [float] NULL,	[DeductibleAmount] [float] NULL,[Deduction] [nvarchar](150) NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' GrossAmount and QualifyingAmt are int and store whole numbers only, while DeductibleAmt
        ' is float. A gross amount of 150000.50 would be stored as an integer, whereas the
        ' deductible amount keeps its fraction.
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo16newChapVIADeduction]([AssesseeNo] [bigint] NULL,[AY] [nvarchar](4) NULL,[FormSrNo] [bigint] NULL,[EmployeeName] [nvarchar](50) NULL,[EmployeePAN] [nvarchar](50) NULL,[Description] [nvarchar](200) NULL,[SectionID] [nvarchar](50) NULL,[GrossAmount] [int] NULL,[QualifyingAmt] [int] NULL,[DeductibleAmt] [float] NULL,	[UnderSection] [nvarchar](50) NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The certificate header table. Most amounts are int, which holds values up to
        ' 2,147,483,647, while Ded80CCF is float. Dates such as Date, PeriodFrom and IssueDate are
        ' kept as text of up to 10 characters, so any date arithmetic on them needs a conversion
        ' first.
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo16NewCorp]([AssesseeNo] [bigint] NULL,[AY] [nvarchar](10) NULL,[FormStatus] [tinyint] NULL,[SalaryA] [int] NULL,	[SalaryB] [int] NULL,	[SalaryC] [int] NULL,	[SalaryTotal] [int] NULL,	[Allowance] [int] NULL,	[Balance] [int] NULL,[EntAllow] [int] NULL,	[TaxOnEmployment] [int] NULL,[AggregateDed] [int] NULL,	[SalaryIncome] [int] NULL,[OtherIncome] [int] NULL,	[GrossIncome] [int] NULL,[TotalDeduction] [int] NULL,[TotalIncome] [int] NULL,[TaxOnTotalIncome] [int] NULL,[EducationCess] [int] NULL,	[TaxPlusSCEduCess] [int] NULL,	[Relief89] [int] NULL,	[TaxPayable] [int] NULL,	[Place] [nvarchar](50) NULL,	[Date] [nvarchar](10) NULL,	[FullName] [nvarchar](50) NULL,	[VerifyDesignation] [nvarchar](50) NULL,	[EmployeeName] [nvarchar](50) NULL,	[PAN] [nvarchar](10) NULL,	[Tan] [nvarchar](10) NULL,	[PeriodFrom] [nvarchar](10) NULL,	[PeriodTo] [nvarchar](10) NULL,	[TDSAuthority] [nvarchar](50) NULL,	[TDSAuthFather] [nvarchar](50) NULL,	[TDSAuthDesignation] [nvarchar](50) NULL,	[FormSrNo] [bigint] NULL,	[EmployeeDesignation] [nvarchar](50) NULL,	[CertificateStatus] [nvarchar](50) NULL,	[IssueDate] [nvarchar](10) NULL,	[CertificateNo] [nvarchar](50) NULL,	[CITAddr] [nvarchar](150) NULL,	[CITCity] [nvarchar](50) NULL,	[CITPin] [nvarchar](10) NULL,	[Ded80CCF] [float] NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' decimal(14, 2) keeps exactly two places after the point and up to twelve digits before
        ' it, so the largest amount it holds is 999,999,999,999.99, stored without float rounding.
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo16NewSummTDS]([AssesseeNo] [bigint] NULL,	[AY] [nvarchar](20) NULL,	[Quarter] [nvarchar](50) NULL,	[ReceiptNoOFOrigTDS] [nvarchar](50) NULL,	[AmtOfTaxDeduc] [decimal](14, 2) NULL,	[AmtOfTaxDeposit] [decimal](14, 2) NULL,	[FormSrNo] [bigint] NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' ReceiptNoFrm24G is created as nvarchar(8) and DDoSeqNo as nvarchar(6). Both columns are
        ' widened to 15 later in this procedure, so the widths that end up in force come from
        ' those later ALTERs.
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo16newTdsBIN](	[AssesseeNo] [bigint] NULL,	[AY] [nvarchar](10) NULL,[TaxDepResEmpBIN] [float] NULL,[ReceiptNoFrm24G] [nvarchar](8) NULL,[DDoSeqNo] [nvarchar](6) NULL,	[DateOfTaxDepos] [nvarchar](10) NULL,[FormSrNo] [bigint] NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' This is the counterpart of the BIN table just above, for challan-paid tax: BSRCode holds
        ' up to 8 characters and ChallanSrNo up to 6. Neither column is widened later in this
        ' procedure.
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo16newTdsCIN](	[AssesseeNo] [bigint] NULL,	[AY] [nvarchar](10) NULL,	[TaxDepResEmpCIN] [float] NULL,	[BSRCode] [nvarchar](8) NULL,	[DateOfTaxDeposCIN] [nvarchar](10) NULL,	[ChallanSrNo] [nvarchar](6) NULL,	[FormSrNo] [bigint] NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Same layout as Form16DedUnderSection10 created above, with a 150-character description
        ' and a float amount per row under an assessee, AY and form number.
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo16OtherDeduction]([AssesseeNo] [bigint] NULL,	[AY] [nvarchar](4) NULL,	[FormSrNo] [bigint] NULL,	[Description] [nvarchar](150) NULL,	[Amount] [float] NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Report tables carry EmployeeID instead of AY and FormSrNo, so their rows are grouped per
        ' employee.
        DBUpdatestring = "CREATE TABLE [dbo].[ReportForm16DedUnderSection10](	[AssesseeNo] [bigint] NULL,	[EmployeeID] [bigint] NULL,	[Description] [nvarchar](150) NULL,	[Amount] [float] NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "CREATE TABLE [dbo].[ReportForm16newInvestment](	[AssesseeNo] [bigint] NULL,	[EmployeeID] [bigint] NULL,	[Investment] [nvarchar](150) NULL,	[Section] [nvarchar](50) NULL,	[Amount] [float] NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "CREATE TABLE [dbo].[ReportForm16newOtherDeductions]([EmployeeID] [bigint] NULL,	[Section] [nvarchar](20) NULL,	[GrossAmount] [float] NULL,	[DeductibleAmount] [float] NULL,[Deduction] [nvarchar](150) NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' ReceiptNo starts at 8 characters and DDDSeqNo at 6. Both are widened to 15 further down,
        ' matching the widened columns of FormNo16newTdsBIN.
        DBUpdatestring = "CREATE TABLE [dbo].[ReportForm16newTdsBIN](	[EmployeeID] [bigint] NULL,	[TDSAmtBIN] [float] NULL,	[ReceiptNo] [nvarchar](8) NULL,	[DDDSeqNo] [nvarchar](6) NULL,	[DepositedDateBIN] [nvarchar](50) NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "CREATE TABLE [dbo].[ReportForm16newTdsCIN](	[EmployeeID] [bigint] NULL,	[TDSAmtCIN] [float] NULL,	[BSRCode] [nvarchar](8) NULL,	[DepositedDateCIN] [nvarchar](50) NULL,	[ChallanSrNo] [nvarchar](6) NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The column here is EmployeeId, while the other report tables use EmployeeID. Under a
        ' case-insensitive collation these names match, and under a case-sensitive one queries
        ' must use this exact spelling.
        DBUpdatestring = "CREATE TABLE [dbo].[ReportForm16newTdsSumm]([EmployeeId] [bigint] NULL,	[Quarter] [nvarchar](30) NULL,	[ReceiptNo] [nvarchar](50) NULL,	[AmtOfTaxDeuct] [decimal](14, 2) NULL,	[AmtOfTaxDepo] [decimal](14, 2) NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "CREATE TABLE [dbo].[ReportForm16OtherDeduction](	[AssesseeNo] [bigint] NULL,	[AY] [nvarchar](4) NULL,	[EmployeeID] [bigint] NULL,	[Description] [nvarchar](150) NULL,	[Amount] [float] NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The per-employee salary row for the report. All amounts are float, unlike the int
        ' amounts in FormNo16NewCorp, so fractions kept here are lost if the values are copied
        ' into that table's int columns.
        DBUpdatestring = "CREATE TABLE [dbo].[ReportSalaryDetailsForm16new](	[EmployeeID] [bigint] NULL,	[EmployeeName] [nvarchar](75) NULL,	[Designation] [nvarchar](50) NULL,	[Salary1] [float] NULL,	[Perquisites] [float] NULL,	[ProfitInLieu] [float] NULL,	[ExemptUs10] [float] NULL,	[EntAllowance] [float] NULL,	[ProfTax] [float] NULL,	[OtherIncome] [float] NULL,	[ChaterVIAAggr] [float] NULL,	[TaxOnTotalIncome] [float] NULL,	[EC] [float] NULL,	[Relief] [float] NULL,	[PeriodFrom] [nvarchar](50) NULL,	[PeriodTo] [nvarchar](50) NULL,	[PAN] [nvarchar](10) NULL,	[TotalIncomeTaxDeducted] [float] NULL,	[Balance] [float] NULL,	[Ded80CCF] [float] NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' A nullable column added to an existing table takes NULL in every current row. Readers of
        ' LoanLabel6 must therefore handle NULL for rows written before this patch.
        DBUpdatestring = "Alter table [PayslipSetting] Add [LoanLabel6] [nvarchar](100) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adds LoanAccountNo as a nullable 50-character text column. If the column already exists,
        ' SQL Server rejects the statement and the run simply moves on.
        DBUpdatestring = "Alter table [Employee Loan Basic Details] Add [LoanAccountNo] [nvarchar](50) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adding an IDENTITY(1,1) column makes SQL Server number every existing row, starting at
        ' 1, and the clustered primary key then reorders the table on SrNo. The statement fails as
        ' a whole if the table already has a primary key or a SrNo column. The constraint name
        ' contains a space, so it must stay bracketed.
        DBUpdatestring = "Alter table dbo.[Daily Attendance Register] Add [SrNo] [bigint] IDENTITY(1,1) NOT NULL CONSTRAINT [PK_Daily Attendance Register] PRIMARY KEY CLUSTERED"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' nvarchar(max) has no fixed length limit. The same AllowanceName column is also added to
        ' the deduction table next.
        DBUpdatestring = "Alter table [Monthly Variable Allowance] Add [AllowanceName] [nvarchar](max) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter table [Monthly Variable Deduction] Add [AllowanceName] [nvarchar](max) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Each audit-type column is added in its own statement, so a failure on one table does not
        ' stop the others.
        DBUpdatestring = "Alter table [Monthly Salary Details] Add [LastModifiedBy] [nvarchar](50) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The salary voucher sums these three heads. Each is added on its own: a salary head of the same
        ' name may already have its column, and one ALTER adding all three would then add none.
        For Each strHead As String In {"Life Insurance Premia", "Staff Benefit Fund", "Festival Advance"}
            ' With strHead set to "Festival Advance", the text built here is Alter table [Monthly
            ' Salary Details] Add [Festival Advance] [float] NULL. The brackets let names that
            ' contain spaces be used as column names.
            DBUpdateCommand = New SqlClient.SqlCommand("Alter table [Monthly Salary Details] Add [" & strHead & "] [float] NULL", cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        Next

        ' A nullable bit column, so existing employees get NULL, and code must decide how to treat
        ' NULL as opposed to False.
        DBUpdatestring = "Alter table EmployeeInfo add [AttendanceBonus] [bit] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Altering a column to nvarchar(max) keeps the existing values. Because the statement
        ' restates NULL, the column stays nullable.
        DBUpdatestring = "Alter Table [Form 24Q TDS Details] Alter Column [ReasonForNonDed] [nvarchar](max) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form 26Q TDS Details] Alter Column [ReasonForNonDed] [nvarchar](max) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Widens the column created above as nvarchar(8). It runs after the CREATE, so a table
        ' made by this run and a table that already existed both end at 15 characters. Widening
        ' never truncates existing data.
        DBUpdatestring = "Alter table [FormNo16newTdsBIN]  Alter Column [ReceiptNoFrm24G] [nvarchar](15) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Widens DDoSeqNo from its created width of 6 to 15 characters.
        DBUpdatestring = "Alter table [FormNo16newTdsBIN] Alter Column [DDoSeqNo] [nvarchar] (15) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Keeps the report copy's ReceiptNo as wide as FormNo16newTdsBIN.ReceiptNoFrm24G, so a
        ' value copied from that column fits.
        DBUpdatestring = "Alter table [ReportForm16newTdsBIN] Alter Column [ReceiptNo] [nvarchar] (15) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Widens DDDSeqNo in the report table to 15, matching DDoSeqNo in FormNo16newTdsBIN.
        DBUpdatestring = "Alter table [ReportForm16newTdsBIN] Alter Column [DDDSeqNo] [nvarchar] (15) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' A monthly row per employee, with one 10-character text column for each of Day1 to Day31.
        ' Months shorter than 31 days leave the trailing day columns unused. SrNo is an IDENTITY
        ' clustered primary key, so rows get numbers 1, 2, 3 in insert order, and EmployeeID is
        ' the only other NOT NULL column.
        DBUpdatestring = "CREATE TABLE [dbo].[MRCWREmlpoyeeDetails]([EmployeeID] [bigint] NOT NULL,	[DeductorAssesseeNo] [bigint] NULL,	[Month] [nvarchar](5) NULL,	[FY] [nvarchar](5) NULL,	[FullNameOfEmp] [nvarchar](max) NULL,	[Age] [nvarchar](50) NULL,	[NatOfWork&Desg] [nvarchar](50) NULL,	[DateOfJoining] [nvarchar](50) NULL,	[workinghrsFrom] [nvarchar](50) NULL,	[WorkinghrsTo] [nvarchar](50) NULL,	[Lunchtimefrom] [nvarchar](50) NULL,	[LunchtimeTo] [nvarchar](50) NULL,	[Day1] [nvarchar](10) NULL,	[Day2] [nvarchar](10) NULL,	[Day3] [nvarchar](10) NULL,	[Day4] [nvarchar](10) NULL,	[Day5] [nvarchar](10) NULL,	[Day6] [nvarchar](10) NULL,	[Day7] [nvarchar](10) NULL,	[Day8] [nvarchar](10) NULL,	[Day9] [nvarchar](10) NULL,	[Day10] [nvarchar](10) NULL,	[Day11] [nvarchar](10) NULL,	[Day12] [nvarchar](10) NULL,	[Day13] [nvarchar](10) NULL,	[Day14] [nvarchar](10) NULL,	[Day15] [nvarchar](10) NULL,	[Day16] [nvarchar](10) NULL,	[Day17] [nvarchar](10) NULL,	[Day18] [nvarchar](10) NULL,	[Day19] [nvarchar](10) NULL,	[Day20] [nvarchar](10) NULL,	[Day21] [nvarchar](10) NULL,	[Day22] [nvarchar](10) NULL,	[Day23] [nvarchar](10) NULL,	[Day24] [nvarchar](10) NULL,	[Day25] [nvarchar](10) NULL,	[Day26] [nvarchar](10) NULL,	[Day27] [nvarchar](10) NULL,	[Day28] [nvarchar](10) NULL,	[Day29] [nvarchar](10) NULL,	[Day30] [nvarchar](10) NULL,	[Day31] [nvarchar](10) NULL,	[SrNo] [bigint] IDENTITY(1,1) NOT NULL, CONSTRAINT [PK_MRCWREmlpoyeeDetails] PRIMARY KEY CLUSTERED (	[SrNo] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The wage counterpart of the day table above. It is also keyed by an IDENTITY SrNo, and
        ' its deductor column is spelled DeductorAssesseNo, so joins on it must use that exact
        ' name.
        DBUpdatestring = "CREATE TABLE [dbo].[MRCWRSalaryDetails](	[EmployeeID] [bigint] NULL,	[DeductorAssesseNo] [bigint] NULL,	[Month] [nvarchar](10) NULL,	[FY] [nvarchar](5) NULL,	[TotDaysWorked] [float] NULL,	[MinRatesOfWagesPay] [nvarchar](50) NULL,	[ActualRatesOfWagesPay] [float] NULL,	[AllowancesPay] [float] NULL,	[Total] [float] NULL,	[TotalProdInPieceRate] [float] NULL,	[TotalOvertimeHrsWorked] [float] NULL,	[NormalEarnings] [float] NULL,	[AllowancesEarnings] [float] NULL,	[HRA] [float] NULL,	[CA] [float] NULL,	[MedicalAllowances] [float] NULL,	[EducationAllowance] [float] NULL,	[PersonalAllowance] [float] NULL,	[TotalAllowance] [float] NULL,	[TotPayIncAllowance] [float] NULL,	[OvertimeEarnings] [float] NULL,	[GrossWagesPayable] [float] NULL,	[Advance] [float] NULL,	[PF] [float] NULL,	[ESIC] [float] NULL,	[PT] [float] NULL,	[OtherDedOfPermNature] [float] NULL,	[TotDeduction] [float] NULL,	[NetWagespaid] [float] NULL,	[PreviousBal] [float] NULL,	[AccFurtherEnjoyed] [float] NULL,	[DateOfPayofWag] [nvarchar](10) NULL,	[SrNo] [bigint] IDENTITY(1,1) NOT NULL, CONSTRAINT [PK_MRCWRSalaryDetails] PRIMARY KEY CLUSTERED (	[SrNo] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adds a nullable bit flag to [Deductor Option Details]. Rows that already exist receive
        ' NULL rather than a false value.
        DBUpdatestring = "Alter table [Deductor Option Details] add [EmailPaySlipPassProtect] [bit] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Both columns are added in one ALTER, so they are created together or not at all. If
        ' either already exists, neither is added.
        DBUpdatestring = "Alter table [Deductor PF Details] Add PFEXTN char(1) Null,PFVOLPEN char(1) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Columns use fixed numeric(p, s) widths: numeric(6, 0) holds whole numbers up to 999999,
        ' numeric(9, 2) up to 9999999.99, and numeric(2, 0) up to 99. A value too large for its
        ' column is rejected on insert. EMP_NAME is char(40), so shorter names are padded with
        ' spaces to 40 characters.
        DBUpdatestring = "CREATE TABLE [dbo].[Form3ADBF]([DeductorAssesseeNo] [bigint] NULL,[FY] [bigint] NULL,[EmployeeID] [bigint] NULL,	[EST_CODE] [numeric](6, 0) NULL,	[EST_EXTN] [char](1) NULL,	[EMP_NO] [numeric](6, 0) NULL,	[EMP_NAME] [char](40) NULL,	[VOL_PEN] [char](1) NULL,	[TOTWAGES] [numeric](9, 2) NULL,	[TOTEE] [numeric](6, 0) NULL,	[PFT] [numeric](6, 0) NULL,	[TOTER] [numeric](6, 0) NULL,	[BST] [numeric](3, 0) NULL,	[TOTREF] [numeric](6, 0) NULL,	[WAGE4] [numeric](8, 2) NULL,	[WAGE5] [numeric](8, 2) NULL,	[WAGE6] [numeric](8, 2) NULL,	[WAGE7] [numeric](8, 2) NULL,	[WAGE8] [numeric](8, 2) NULL,	[WAGE9] [numeric](8, 2) NULL,	[WAGE10] [numeric](8, 2) NULL,	[WAGE11] [numeric](8, 2) NULL,	[WAGE12] [numeric](8, 2) NULL,	[WAGE1] [numeric](8, 2) NULL,	[WAGE2] [numeric](8, 2) NULL,	[WAGE3] [numeric](8, 2) NULL,	[WAGE13] [numeric](8, 2) NULL,	[APREE] [numeric](5, 0) NULL,	[MAYEE] [numeric](5, 0) NULL,	[JUNEE] [numeric](5, 0) NULL,	[JULEE] [numeric](5, 0) NULL,	[AUGEE] [numeric](5, 0) NULL,	[SEPEE] [numeric](5, 0) NULL,	[OCTEE] [numeric](5, 0) NULL,	[NOVEE] [numeric](5, 0) NULL,	[DECEE] [numeric](5, 0) NULL,	[JANEE] [numeric](5, 0) NULL,	[FEBEE] [numeric](5, 0) NULL,	[MAREE] [numeric](5, 0) NULL,	[OTHEE] [numeric](5, 0) NULL,	[PF4] [numeric](5, 0) NULL,	[PF5] [numeric](5, 0) NULL,	[PF6] [numeric](5, 0) NULL,	[PF7] [numeric](5, 0) NULL,	[PF8] [numeric](5, 0) NULL,	[PF9] [numeric](5, 0) NULL,	[PF10] [numeric](5, 0) NULL,	[PF11] [numeric](5, 0) NULL,	[PF12] [numeric](5, 0) NULL,	[PF1] [numeric](5, 0) NULL,	[PF2] [numeric](5, 0) NULL,	[PF3] [numeric](5, 0) NULL,	[PF13] [numeric](5, 0) NULL,	[APRER] [numeric](5, 0) NULL,	[MAYER] [numeric](5, 0) NULL,	[JUNER] [numeric](5, 0) NULL,	[JULER] [numeric](5, 0) NULL,	[AUGER] [numeric](5, 0) NULL,	[SEPER] [numeric](5, 0) NULL,	[OCTER] [numeric](5, 0) NULL,	[NOVER] [numeric](5, 0) NULL,	[DECER] [numeric](5, 0) NULL,	[JANER] [numeric](5, 0) NULL,	[FEBER] [numeric](5, 0) NULL,	[MARER] [numeric](5, 0) NULL,	[OTHER] [numeric](5, 0) NULL,	[BS4] [numeric](2, 0) NULL,	[BS5] [numeric](2, 0) NULL,	[BS6] [numeric](2, 0) NULL,	[BS7] [numeric](2, 0) NULL,	[BS8] [numeric](2, 0) NULL,	[BS9] [numeric](2, 0) NULL,	[BS10] [numeric](2, 0) NULL,	[BS11] [numeric](2, 0) NULL,	[BS12] [numeric](2, 0) NULL,	[BS1] [numeric](2, 0) NULL,	[BS2] [numeric](2, 0) NULL,	[BS3] [numeric](2, 0) NULL,	[BS13] [numeric](2, 0) NULL,	[REFUND4] [numeric](5, 0) NULL,	[REFUND5] [numeric](5, 0) NULL,	[REFUND6] [numeric](5, 0) NULL,	[REFUND7] [numeric](5, 0) NULL,	[REFUND8] [numeric](5, 0) NULL,	[REFUND9] [numeric](5, 0) NULL,	[REFUND10] [numeric](5, 0) NULL,	[REFUND11] [numeric](5, 0) NULL,	[REFUND12] [numeric](5, 0) NULL,	[REFUND1] [numeric](5, 0) NULL,	[REFUND2] [numeric](5, 0) NULL,	[REFUND3] [numeric](5, 0) NULL,	[REFUND13] [numeric](5, 0) NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Rows store per-grid column layout keyed by deductor and SpreadName: a display name, a
        ' visibility bit, a width and the underlying database column name.
        DBUpdatestring = "CREATE TABLE [dbo].[Spread Settings]([DeductorAssesseeNo] [bigint] NULL,	[SpreadName] [nvarchar](50) NULL,	[ColumnName] [nvarchar](max) NULL,	[ColumnVisibleValue] [bit] NULL,	[ColumnWidth] [int] NULL,	[DBColumnName] [nvarchar](max) NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adds a nullable 50-character text column to ProfessionTax.
        DBUpdatestring = "Alter Table ProfessionTax Add LocOfPTOff nvarchar(50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Three nullable float columns are added in one statement, so they are created together or
        ' not at all. The first column's name is spelled PendingAmoount, unlike PendingAmount in
        ' the other challan tables, and queries must use the exact name per table.
        DBUpdatestring = "Alter table [Form 24Q Challan Details] add PendingAmoount float Null,InterestRegRet float Null,OtherRegStat float Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' In both Form 24Q tables PANCounter is float, while the 26Q, 27Q and 27EQ detail tables
        ' below get PANCounter as int.
        DBUpdatestring = "Alter Table [Form 24Q TDS Details] add PANFlag nvarchar(10) Null,PANCounter float Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form 24Q Sal DetailNew] add PANFlag nvarchar(10) Null,PANCounter float Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Only PendingAmount is added to the 26Q challan table, without the InterestRegRet and
        ' OtherRegStat columns that the 24Q, 27Q and 27EQ challan tables receive.
        DBUpdatestring = "Alter table [Form 26Q Challan Details] add PendingAmount float Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "alter Table [Form 26Q TDS Details] add PANFlag nvarchar(10) Null,PANCounter int Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adds the same three nullable float columns as the 24Q challan table, in one
        ' all-or-nothing statement.
        DBUpdatestring = "alter Table [Form 27Q Challan Details] add PendingAmount float Null,InterestRegRet float Null,OtherRegStat float Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "alter Table [Form 27Q TDS Details] add PANFlag nvarchar(10) Null,PANCounter int Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The same three columns as the other challan tables, listed in a different order. Column
        ' order affects only positional queries such as SELECT * or INSERT without a column list.
        DBUpdatestring = "alter Table [Form 27EQ Challan Details] add InterestRegRet float Null,OtherRegStat float Null,PendingAmount float Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "alter Table [Form 27EQ TCS Details] add PANFlag nvarchar(10) Null,PANCounter int Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adds a nullable bit option; existing deductor rows read NULL until set.
        DBUpdatestring = "Alter table [Deductor Option Details] add [UseHourlyAttendenceRegister] bit Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' LateMark holds at most two characters per attendance row.
        DBUpdatestring = "Alter table [Daily Attendance Register] add [LateMark] nvarchar(2) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Existing attendance detail rows get NULL for NightShift.
        DBUpdatestring = "Alter table [Employee Daily Attendance Details] add [NightShift] bit null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' ConsolidatedHash is added to each of the four return header tables in its own statement,
        ' so the column is present in each table this patch reaches without error.
        DBUpdatestring = "Alter table [Form No 24Q] Add ConsolidatedHash nvarchar(50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter table [form No 26Q] Add ConsolidatedHash nvarchar(50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter table [form No 27Q] Add ConsolidatedHash nvarchar(50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter table [form No 27EQ] Add ConsolidatedHash nvarchar(50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The second late-mark column on [Daily Attendance Register], also limited to two
        ' characters.
        DBUpdatestring = "Alter Table [Daily Attendance Register] Add LateMarkDeducted nvarchar(2) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Deleting every row before the insert leaves DatabaseVersion with exactly one row, so a
        ' read of the version needs no ordering or filter.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        ' The two statements are joined with a line break and sent together as one batch. The
        ' INSERT has no column list, so its four values map to the table's columns by position:
        ' the text '11.1.0', the numbers 11 and 1, and a product name string.
        DBUpdatestring = DBUpdatestring & vbCrLf & "Insert Into [DatabaseVersion] Values ('11.1.0',11,1,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' Because errors are resumed past, this version row is written even when statements above
        ' have failed, so the stored version shows that the patch ran, not that every change took
        ' effect.
        DBUpdateCommand.ExecuteNonQuery()

    End Sub

End Module
