' Upgrades the SQL Server schema reached through cnTpForms by running a fixed sequence of
' statements that create tables, add or change columns, re-key tables and back-fill one column.
' Each step overwrites the shared DBUpdatestring, builds a fresh DBUpdateCommand on the same
' connection with no timeout, and executes it without reading anything back. Error trapping is set
' to resume next, so a step that fails is skipped and the next one still runs, for example a
' CREATE TABLE whose table already exists. Some steps depend on earlier ones: the MonAdvID columns
' must exist before the back-fill UPDATE, and the old primary key must be dropped before its
' replacement is added. The version table is rewritten last, after every schema change has been
' attempted.
Partial Module DBPatches

    Public Sub UpdateDatabaseFrom104()
        ' With this in effect, any runtime error moves execution to the next statement without a
        ' message, whether it comes from SQL Server or from building the command. This lets the
        ' routine run against a database that already holds some of these objects, but the caller
        ' gets no signal of which steps were applied.
        On Error Resume Next
        ' Main certificate table. SrNo is an IDENTITY bigint that starts at 1 and steps by 1, and
        ' it is the clustered primary key, so rows are stored in insertion-number order; every
        ' other column is nullable. Amounts are float, while period and date fields are kept as
        ' nvarchar text, so date comparisons on them are string comparisons.
        DBUpdatestring = "CREATE TABLE [dbo].[Form No 16A FY 2010](" & _
                        "[AssesseeNo] [int] NULL," & _
                        "[AY] [nvarchar](255) NULL," & _
                        "	[CertificateID] [int] NULL," & _
                        "	[AutoCertificateNumber] [nvarchar](255) NULL," & _
                        "[CertificateNumber] [nvarchar](255) NULL," & _
                        "[CertificateStatus] [nvarchar](255) NULL," & _
                        "	[CertificateGeneratedFrom] [nvarchar](255) NULL," & _
                        "[GenerationType] [nvarchar](255) NULL," & _
                        "[MonthlyCertificate] [tinyint] NULL," & _
                        "[AsPerName] [tinyint] NULL," & _
                        "[AsPerPAN] [tinyint] NULL," & _
                        "[DeducteeName] [nvarchar](255) NULL," & _
                        "[DeducteeAddress] [nvarchar](255) NULL," & _
                        "[DeducteePAN] [nvarchar](255) NULL," & _
                        "[PeriodFrom] [nvarchar](255) NULL," & _
                        "[PeriodTo] [nvarchar](255) NULL," & _
                        "[Quarter] [nvarchar](255) NULL," & _
                        "	[ReceiptNumber] [nvarchar](255) NULL," & _
                        "[TotalTaxDeducted] [float] NULL," & _
                        "[TotalTaxDeposited] [float] NULL," & _
                        "[FormPlace] [nvarchar](255) NULL," & _
                        "	[FormDate] [nvarchar](255) NULL," & _
                        "	[Branch] [nvarchar](255) NULL," & _
                        "	[SrNo] [bigint] IDENTITY(1,1) NOT NULL, " & _
                        "CONSTRAINT [PK_Form No 16A FY 2010_1] PRIMARY KEY CLUSTERED " & _
                        "([SrNo] ASC)WITH " & _
                        "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                        ") ON [PRIMARY]"
        ' Every step repeats this three-line pattern: a new command bound to cnTpForms, a
        ' CommandTimeout of 0 so ADO.NET waits without limit and long ALTERs on large tables are
        ' not cut off, and ExecuteNonQuery with its row count discarded. The connection must
        ' already be open; otherwise ExecuteNonQuery throws and, under Resume Next, the step is
        ' skipped.
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' The two annexure tables and the payment summary table have no key or identity column, so
        ' each is a heap that accepts duplicate rows. Like the main table they carry AssesseeNo,
        ' AY, Quarter and CertificateID, but AssesseeNo and CertificateID are bigint here where
        ' the main table uses int.
        DBUpdatestring = "CREATE TABLE [dbo].[Form No 16A FY 2010 AnnexureI](" & _
                  "	[AssesseeNo] [bigint] NULL," & _
                      "	[AY] [nvarchar](50) NULL," & _
                      "[Quarter] [nvarchar](50) NULL," & _
                      "	[CertificateID] [bigint] NULL," & _
                      "[TotalTaxDeposited] [float] NULL," & _
                      "[ReceiptNoOf24G] [nvarchar](50) NULL," & _
                      "[DDOSequenceNo] [nvarchar](50) NULL," & _
                      "[DateOfDeposit] [nvarchar](50) NULL" & _
                  ") ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "CREATE TABLE [dbo].[Form No 16A FY 2010 AnnexureII](" & _
                    "[AssesseeNo] [bigint] NULL," & _
                        "	[Quarter] [nvarchar](50) NULL," & _
                        "[AY] [nvarchar](50) NULL," & _
                        "	[CertificateID] [bigint] NULL," & _
                        "[TotalTaxDeposited] [float] NULL," & _
                        "[BankBranchCode] [nvarchar](50) NULL," & _
                        "[DateOfDeposit] [nvarchar](50) NULL," & _
                        "[ChallanSerialNo] [nvarchar](50) NULL" & _
    ") ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' NatureOfPayment is nvarchar(max), so unlike the 50-character text columns beside it, it
        ' has no practical length cap; SectionCode and DateOfPayment are stored as text.
        DBUpdatestring = "CREATE TABLE [dbo].[Form No 16A FY 2010 Payment Summary](" & _
                        "[AssesseeNo] [bigint] NULL," & _
                        "[AY] [nvarchar](50) NULL," & _
                        "[Quarter] [nvarchar](50) NULL," & _
                        "[CertificateID] [bigint] NULL," & _
                        "[AmountPaid] [float] NULL," & _
                        "	[NatureOfPayment] [nvarchar](max) NULL," & _
                        "	[SectionCode] [nvarchar](50) NULL," & _
                        "	[DateOfPayment] [nvarchar](50) NULL" & _
    ") ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Remarks uses the legacy text type, which is why the statement names a TEXTIMAGE_ON
        ' filegroup for large-value storage. AY is limited to 8 characters and FilingDate is a
        ' fixed char(10), so shorter values are padded with spaces when stored.
        DBUpdatestring = "CREATE TABLE [dbo].[DeductorFormReturnStatusInfo](" & _
                         "[DeductorId] [bigint] NULL," & _
                         "[DeductorAssesseeNo] [bigint] NULL," & _
                         "[AY] [varchar](8) NULL," & _
                         "	[Quarter] [varchar](50) NULL," & _
                         "[Status] [varchar](50) NULL," & _
                         "[FormNo] [varchar](20) NULL," & _
                         "[FilingDate] [char](10) NULL," & _
                         "[AckNo] [varchar](20) NULL," & _
                         "[Remarks] [text] NULL," & _
                         "	[ReturnType] [varchar](8) NULL," & _
                         "	[ReceiptNo] [nvarchar](50) NULL" & _
        ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The string is joined with no space after "add"; the tab at the start of the next literal
        ' is the only separator between the keyword and the first column. A comma list in one
        ' ALTER TABLE ADD is a single statement, so if any one of the six columns already exists,
        ' the whole statement fails and none of the six are added.
        DBUpdatestring = "ALter table [TDS Authority Details] add" & _
         "	[CITAddress] [nvarchar](100) NULL," & _
      "[CITPin] [nvarchar](50) NULL," & _
      "	[CitCity] [nvarchar](50) NULL," & _
      "	[MinistryType] [nvarchar](50) NULL," & _
      "	[AccountOfficerIDNo] [nvarchar](50) NULL," & _
      "	[PRFatherName] [nvarchar](50) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' Both MLWB tables get an IDENTITY SrNo as their clustered primary key. FY, ReturnPeriod
        ' and Region are free text, so nothing in the schema stops two rows for the same assessee
        ' and period.
        DBUpdatestring = "CREATE TABLE [dbo].[MLWBEmpDetails](" & _
                       "[AssesseeNo] [bigint] NULL," & _
                       "	[FY] [nvarchar](50) NULL," & _
                       "[ReturnPeriod] [nvarchar](50) NULL," & _
                       "[Region] [nvarchar](50) NULL," & _
                       "[NoOfEmployee] [float] NULL," & _
                       "[EEC] [float] NULL," & _
                       "	[ERC] [float] NULL," & _
                       "	[PenalInt] [float] NULL," & _
                       "[TotalRs] [float] NULL," & _
                       "	[SrNo] [bigint] IDENTITY(1,1) NOT NULL, " & _
                       "CONSTRAINT [PK_MLWBEmpDetails] PRIMARY KEY CLUSTERED (" & _
                       "	[SrNo] ASC)WITH " & _
                       "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "CREATE TABLE [dbo].[MLWBDetails](" & _
                        "[AssesseeNo] [bigint] NULL," & _
                        "[FY] [nvarchar](50) NULL," & _
                        "[ReturnPeriod] [nvarchar](50) NULL," & _
                        "[Region] [nvarchar](50) NULL," & _
                        "[EstbCode] [nvarchar](50) NULL," & _
                        "[EstbName] [nvarchar](50) NULL," & _
                        "[EstbAddr] [nvarchar](50) NULL," & _
                        "[NameOfEmployer] [nvarchar](50) NULL," & _
                        "	[EstbClass] [nvarchar](50) NULL," & _
                        "[ContPaidDet] [nvarchar](100) NULL," & _
                        "[NoOfEstblish] [float] NULL," & _
                        "[AmtEmplyrsRec] [float] NULL," & _
                        "[SrNo] [bigint] IDENTITY(1,1) NOT NULL," & _
                        "CONSTRAINT [PK_MLWBDetails] PRIMARY KEY CLUSTERED (" & _
                        "	[SrNo] ASC)WITH " & _
                        "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Three columns go onto EmployeeInfo in one statement, with the same all-or-nothing result
        ' as the multi-column add above. None has a default, so every existing employee row reads
        ' NULL for all three until the application writes them.
        DBUpdatestring = "Alter table [EmployeeInfo] add" & _
       "	[DoNotComputeMLWF] [bit] NULL," & _
       "	[Category] [nvarchar](50) NULL," & _
        " [NoOfChild] [int] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' With no key, this table can hold several rows for the same DeductorId and FY;
        ' AllowanceForDays is the only numeric column.
        DBUpdatestring = "CREATE TABLE [dbo].[Attendance Allowance Details](" & _
                        "[DeductorId] [bigint] NULL," & _
                        "[FY] [nvarchar](50) NULL," & _
                        "[PaidLeaveToExclude] [nvarchar](50) NULL," & _
                        "[AllowanceForDays] [int] NULL" & _
        ") ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Changes SiteKey's declared type in place. Existing values are converted to
        ' nvarchar(100); if the conversion cannot be done, the statement fails and, under Resume
        ' Next, the column keeps its old type.
        DBUpdatestring = "Alter Table LicenseDetails Alter Column SiteKey nvarchar(100)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' ID is an IDENTITY clustered primary key. Each row holds a single VariableAllowance
        ' amount with an integer VariableAllowanceColumn beside it, so several allowances for one
        ' employee and month take several rows. FY and SalMonth are 20-character text.
        DBUpdatestring = "CREATE TABLE [dbo].[Monthly Variable Allowance](" & _
                        "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                        "[DeductorAssesseeNo] [bigint] NULL," & _
                        "[EmployeeID] [bigint] NULL," & _
                        "	[FY] [nvarchar](20) NULL," & _
                        "[SalMonth] [nvarchar](20) NULL," & _
                        "[VariableAllowanceColumn] [int] NULL," & _
                        "[VariableAllowance] [float] NULL, " & _
                        "CONSTRAINT [PK_Monthly Variable Allowance] PRIMARY KEY CLUSTERED (" & _
                        "	[ID] ASC)WITH " & _
                        "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "ALter table [Employee Arrears Details] add [ArrearESIC] [float] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The header table keeps TotalAmt and Interest as nvarchar(50) text rather than numbers,
        ' so any arithmetic on them needs a conversion first. FY and PTMonth are fixed nchar(10)
        ' and are space-padded, which matters when comparing them with nvarchar values. The
        ' details table that follows shares DeductorAssesseeNo, FY, Branch and PTMonth, and
        ' neither table has a key.
        DBUpdatestring = "CREATE TABLE [dbo].[Form5AndhraPradesh](" & _
                        "[DeductorAssesseeNo] [bigint] NULL," & _
                        "[FY] [nchar](10) NULL," & _
                        "[EmployerName] [nvarchar](50) NULL," & _
                        "[EmployerAdd1] [nvarchar](50) NULL," & _
                        "	[EmployerAdd2] [nvarchar](50) NULL," & _
                        "	[MonthEnding] [nvarchar](50) NULL," & _
                        "	[CertNo] [nvarchar](50) NULL," & _
                        "	[CircleNo] [nvarchar](50) NULL," & _
                         "	[TotalAmt] [nvarchar](50) NULL," & _
                        "	[Interest] [nvarchar](50) NULL," & _
                        "	[ChkNo] [nvarchar](50) NULL," & _
                                                "	[ChkDated] [nvarchar](10) NULL," & _
                                                "	[BankName] [nvarchar](30) NULL," & _
                                                "	[EmployerName1] [nvarchar](50) NULL," & _
                                                "	[Date] [nvarchar](10) NULL," & _
                                                "	[Place] [nvarchar](20) NULL," & _
                                                "	[Status] [nvarchar](20) NULL," & _
                                                "	[Branch] [nvarchar](50) NULL," & _
                                                "	[PTMonth] [nchar](10) NULL" & _
   ") ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "CREATE TABLE [dbo].[Form5AndhraPradesh_Details](" & _
                       "[DeductorAssesseeNo] [bigint] NULL," & _
                       "[FY] [nchar](10) NULL," & _
                       "[EmpNo] [int] NULL," & _
                       "[Cess] [nvarchar](50) NULL," & _
                       "[TaxDeducted] [nvarchar](50) NULL," & _
                       "[SrNo] [int] NULL," & _
                                               "[Branch] [nvarchar](50) NULL," & _
                                               "[PTMonth] [nchar](10) NULL" & _
      ") ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' A nullable bit with no default, so existing option rows read NULL rather than 0 until
        ' set.
        DBUpdatestring = "ALter table [Deductor Option Details] Add [AutoDownloadAttendanceLog] [bit] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "CREATE TABLE [dbo].[Last Attendance Download](" & _
                         "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                         "	[OrganizationID] [bigint] NULL," & _
                         "	[DeviceIP] [nvarchar](15) NULL," & _
                         "	[Logdate] [datetime] NULL," & _
                         "[LogTime] [datetime] NULL, " & _
                         "CONSTRAINT [PK_Last Attendance Download] PRIMARY KEY CLUSTERED " & _
                         "([ID] ASC)WITH " & _
                         "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                      ") ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adds a single nullable float column; existing salary rows get NULL.
        DBUpdatestring = "ALter table [AirMailSalaryDetails] Add [OtherAllowExternal] [float] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adds another nullable float option; like the bit option above, existing rows hold NULL
        ' until saved.
        DBUpdatestring = "ALter table [Deductor Option Details] Add [WorkingHourForOTRate] [float] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Overtime results per employee: four rate columns and four hour columns with matching
        ' suffixes, plus stored totals. TotOTHrs and TotOTAmount are ordinary columns, not
        ' computed ones, so they hold whatever the writer saves. Group is bracketed because GROUP
        ' is a reserved word in T-SQL; unbracketed, the statement would fail.
        DBUpdatestring = "CREATE TABLE [dbo].[OTCalDetails](" & _
                        "[DeductorAssesseeNo] [bigint] NULL," & _
                        "[EmployeeID] [bigint] NULL," & _
                        "[EmpCode] [nvarchar](50) NULL," & _
                        "[EmpName] [nvarchar](50) NULL," & _
                        "[OTRateReg] [float] NULL," & _
                        "[OTRateHD] [float] NULL," & _
                        "	[OTRateWO] [float] NULL," & _
                        "[OTRateWH] [float] NULL," & _
                        "[OTHrsReg] [float] NULL," & _
                        "[OTHrsHD] [float] NULL," & _
                        "	[OTHrsWO] [float] NULL," & _
                        "	[OTHrsWH] [float] NULL," & _
                        "	[TotOTHrs] [float] NULL," & _
                        "[TotOTAmount] [float] NULL," & _
                        "	[Month] [nvarchar](10) NULL," & _
                        "[Branch] [nvarchar](50) NULL," & _
                        "[WorkingAT] [nvarchar](50) NULL," & _
                        "[Department] [nvarchar](50) NULL," & _
                        "[Group] [nvarchar](50) NULL," & _
                        "[SrNo] [bigint] IDENTITY(1,1) NOT NULL, " & _
                        "CONSTRAINT [PK_OTCalDetails] PRIMARY KEY CLUSTERED (" & _
                        "	[SrNo] ASC)WITH " & _
                        "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Five columns are added in one atomic statement; TypeOfPayment is a tinyint, so it can
        ' only hold whole numbers from 0 to 255.
        DBUpdatestring = "ALter table [ProfessionTax] Add [GRN] [nvarchar](50) NULL," & _
                       "[TIN] [nvarchar](20) NULL," & _
                       "[TypeOfPayment] [tinyint] NULL," & _
                        "	[BankName] [nvarchar](100) NULL," & _
                        "[BranchName] [nvarchar](50) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adding an IDENTITY NOT NULL column to a populated table makes SQL Server number the
        ' existing rows 1, 2, 3 and so on in no guaranteed order, and the clustered primary key
        ' then reorders the table by that number. If EmployeeInfo already has a primary key or a
        ' clustered index, the statement fails and is skipped.
        DBUpdatestring = "Alter table [EmployeeInfo] add [SNO] [bigint] IDENTITY(1,1) NOT NULL CONSTRAINT [PK_EmployeeInfo] PRIMARY KEY CLUSTERED"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Same re-keying as EmployeeInfo, with the same numbering of existing rows and the same
        ' failure when a primary key or clustered index is already present.
        DBUpdatestring = "Alter table [DeductorBankDetails] add [SrNo] [bigint] IDENTITY(1,1) NOT NULL CONSTRAINT [PK_DeductorBankDetails] PRIMARY KEY CLUSTERED"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adds a single nullable float column to the salary table.
        DBUpdatestring = "Alter Table [AirMailSalaryDetails]  Add [CGHS] [float] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Day1 through Day31 are five-character text cells, and Month and FinancialYear are also
        ' capped at 5 characters, so longer values are rejected on insert. SrNo is the IDENTITY
        ' clustered key, and Group is bracketed as a reserved word.
        DBUpdatestring = "CREATE TABLE [dbo].[EmpPFAttendanceDetails]([DeductorAssesseNo] [bigint] NULL,[EmployeeID] [bigint] NULL,[EmployeeName] [nvarchar](50) NULL,[EmpAgeSex] [nvarchar](50) NULL,[EmpFrmToWorkingHrs] [nvarchar](50) NULL,[EmpDateOfEntry] [nvarchar](50) NULL,[EmpNatureOfDesig] [nvarchar](50) NULL,[EmpIntervalforMeal] [nvarchar](50) NULL,[Day1] [nvarchar](5) NULL,[Day2] [nvarchar](5) NULL,[Day3] [nvarchar](5) NULL,[Day4] [nvarchar](5) NULL,[Day5] [nvarchar](5) NULL,[Day6] [nvarchar](5) NULL,[Day7] [nvarchar](5) NULL,[Day8] [nvarchar](5) NULL,[Day9] [nvarchar](5) NULL,[Day10] [nvarchar](5) NULL,[Day11] [nvarchar](5) NULL,[Day12] [nvarchar](5) NULL,[Day13] [nvarchar](5) NULL,[Day14] [nvarchar](5) NULL,[Day15] [nvarchar](5) NULL,[Day16] [nvarchar](5) NULL,[Day17] [nvarchar](5) NULL,[Day18] [nvarchar](5) NULL,[Day19] [nvarchar](5) NULL,[Day20] [nvarchar](5) NULL,[Day21] [nvarchar](5) NULL,[Day22] [nvarchar](5) NULL,[Day23] [nvarchar](5) NULL,[Day24] [nvarchar](5) NULL,[Day25] [nvarchar](5) NULL,[Day26] [nvarchar](5) NULL,[Day27] [nvarchar](5) NULL,[Day28] [nvarchar](5) NULL,[Day29] [nvarchar](5) NULL,[Day30] [nvarchar](5) NULL,	[Day31] [nvarchar](5) NULL,[EmpTotalDaysWorked] [float] NULL,[EmpMinRateOfWages] [float] NULL,[EmpActualRateOfWages] [float] NULL,[EmptotProdIncaseofRate] [float] NULL,[EmptotOTWorked] [float] NULL,[EmpNormalEarning] [float] NULL,[EmpOTEarning] [float] NULL,[EmpGrossWagesPay] [float] NULL,[EmpPT] [float] NULL,[EmpAdvance] [float] NULL,[EmpESIC] [float] NULL,[EmpPF] [float] NULL,[EmpFamilyPension] [float] NULL,[EmpOtherDeduc] [float] NULL,[EmptotDeduc] [float] NULL,[EmpNetWages] [float] NULL,[EmpPreBalAccu] [float] NULL,[EmpFurtEnjoyed] [float] NULL,[EmpDateOfPayWages] [nvarchar](50) NULL,[SrNo] [bigint] IDENTITY(1,1) NOT NULL,[Month] [nvarchar](5) NULL,[Branch] [nvarchar](50) NULL,[WorkingAt] [nvarchar](50) NULL,[Department] [nvarchar](50) NULL,	[Group] [nvarchar](50) NULL,	[FinancialYear] [nvarchar](5) NULL, CONSTRAINT [PK_EmpPFAttendanceDetails] PRIMARY KEY CLUSTERED (	[SrNo] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' MonAdvID becomes the identity key of the monthly advances table, and every existing
        ' advance gets a number. This must run before the back-fill below, which copies these
        ' numbers into the adjustments table.
        DBUpdatestring = "Alter table [Employee Monthly Advance Details] add [MonAdvID] [bigint] IDENTITY(1,1) NOT NULL CONSTRAINT [PK_EmployeeMonthlyAdvanceDetails] PRIMARY KEY CLUSTERED"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Added as nullable with no default, so every existing adjustment starts with MonAdvID
        ' NULL. That is the state the back-fill UPDATE selects on.
        DBUpdatestring = "Alter table [Advance Adjustment Details] Add [MonAdvID] [bigint] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adds another nullable bit option; existing rows read NULL.
        DBUpdatestring = "ALter table [Deductor Option Details] Add [AlwaysLoadSalTDSTransactionAsPerSalMonth] [bit] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Links each adjustment to its advance by matching DeductorAssesseeNo, EmployeeID and the
        ' advance date. Convert style 101 renders the advance's date as mm/dd/yyyy text, so the
        ' match only succeeds where the adjustment stores its AdvanceDate as exactly that text.
        ' The IS NULL filter leaves already linked rows alone, so running this again changes
        ' nothing. When several advances match one adjustment, SQL Server copies MonAdvID from
        ' just one of them.
        DBUpdatestring = "Update [Advance Adjustment Details] Set MonAdvID = [Employee Monthly Advance Details].MonAdvID" & _
        " From [Employee Monthly Advance Details]" & _
        " Where [Employee Monthly Advance Details].DeductorAssesseeNo = [Advance Adjustment Details].DeductorAssesseeNo And " & _
        " [Advance Adjustment Details].EmployeeID =  [Employee Monthly Advance Details].EmployeeID And " & _
        "Convert(varchar(10),[Employee Monthly Advance Details].AdvanceDate,101) = [Advance Adjustment Details].AdvanceDate And " & _
        "[Advance Adjustment Details].MonAdvID IS NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' A table can have only one primary key, so the existing key must be dropped before the
        ' next step adds a new one. If no constraint with this name exists, the drop fails and the
        ' next step may also fail.
        DBUpdatestring = "ALTER TABLE [Annual Return Contribution Info] DROP CONSTRAINT [PK_AnnualReturnContributionInfo]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' AutoNo is an int identity, so it numbers existing rows from 1 and can reach
        ' 2,147,483,647 before running out, unlike the bigint keys used elsewhere in this module.
        DBUpdatestring = "Alter table [Annual Return Contribution Info] Add [AutoNo] [int]  Not Null IDENTITY(1,1) CONSTRAINT [PK_AnnualReturnContributionInfo_SrNo] PRIMARY KEY CLUSTERED "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Per-employee register with one nvarchar(50) cell per day, named Day1 to Day29, DDay30
        ' and Day31; code that reads or writes these columns has to use those exact names. Type
        ' follows SrNo, and SrNo is the IDENTITY clustered key.
        DBUpdatestring = "CREATE TABLE [dbo].[EmpAtttendenceRegister](" & _
                        "[DeductorAssesseeNo] [bigint] NULL," & _
                        "[EmployeeID] [bigint] NULL," & _
                        "[Code] [nvarchar](50) NULL," & _
                        "[EmpName] [nvarchar](50) NULL," & _
                        "[Details] [nvarchar](50) NULL," & _
                        "[Day1] [nvarchar](50) NULL," & _
                        "[Day2] [nvarchar](50) NULL," & _
                        "[Day3] [nvarchar](50) NULL," & _
                        "[Day4] [nvarchar](50) NULL," & _
                        "	[Day5] [nvarchar](50) NULL," & _
                        "	[Day6] [nvarchar](50) NULL," & _
                        "	[Day7] [nvarchar](50) NULL," & _
                        "	[Day8] [nvarchar](50) NULL," & _
                        "	[Day9] [nvarchar](50) NULL," & _
                        "	[Day10] [nvarchar](50) NULL," & _
                        "	[Day11] [nvarchar](50) NULL," & _
                        "	[Day12] [nvarchar](50) NULL," & _
                        "	[Day13] [nvarchar](50) NULL," & _
                        "	[Day14] [nvarchar](50) NULL," & _
                        "	[Day15] [nvarchar](50) NULL," & _
                        "	[Day16] [nvarchar](50) NULL," & _
                        "	[Day17] [nvarchar](50) NULL," & _
                        "	[Day18] [nvarchar](50) NULL," & _
                        "	[Day19] [nvarchar](50) NULL," & _
                        "	[Day20] [nvarchar](50) NULL," & _
                        "	[Day21] [nvarchar](50) NULL," & _
                        "	[Day22] [nvarchar](50) NULL," & _
                        "	[Day23] [nvarchar](50) NULL," & _
                        "	[Day24] [nvarchar](50) NULL," & _
                        "	[Day25] [nvarchar](50) NULL," & _
                        "	[Day26] [nvarchar](50) NULL," & _
                        "	[Day27] [nvarchar](50) NULL," & _
                        "	[Day28] [nvarchar](50) NULL," & _
                        "	[Day29] [nvarchar](50) NULL," & _
                        "	[DDay30] [nvarchar](50) NULL," & _
                        "[Day31] [nvarchar](50) NULL," & _
                        "[Department] [nvarchar](50) NULL," & _
                        "[Branch] [nvarchar](50) NULL," & _
                        "[Month] [nvarchar](50) NULL," & _
                        "[FY] [nvarchar](5) NULL," & _
                        "[Total] [float] NULL," & _
                        "[SrNo] [bigint] IDENTITY(1,1) NOT NULL,[Type] [nvarchar](50) NULL, " & _
                        "CONSTRAINT [PK_EmpAtttendenceRegister] PRIMARY KEY CLUSTERED (" & _
                        "	[SrNo] ASC)WITH " & _
                        "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Both float columns are added in one statement, so they are added together or not at all.
        DBUpdatestring = "Alter table [Form 26Q Challan Details] Add [InterestRegRet] [float] NULL,[OtherRegStat] [float] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The same nvarchar(max) column is added to the 26Q, 24Q and 27EQ detail tables in three
        ' separate statements, so a failure on one table does not stop the other two.
        DBUpdatestring = "ALter table [Form 26Q TDS Details] add	[ReasonForNonDed] [nvarchar](max) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "ALter table [Form 24Q TDS Details] add	[ReasonForNonDed] [nvarchar](max) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "ALter table [Form 27EQ TCS Details] add	[ReasonForNonDed] [nvarchar](max) NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The delete and the two inserts are joined with line breaks and sent as one batch through
        ' a single ExecuteNonQuery. Each VALUES list has no column list, so it depends on
        ' DatabaseVersion having exactly four columns in this order: version text, two integers
        ' repeating the version's first two parts, and a label. The two rows differ only in the
        ' label, so after this step the table holds exactly these two rows.
        DBUpdatestring = "Delete From [DatabaseVersion] "

        DBUpdatestring = DBUpdatestring & vbCrLf & _
                         "Insert Into [DatabaseVersion] Values ('10.5.0',10,5,'TaxPro EnterPrize')"
        DBUpdatestring = DBUpdatestring & vbCrLf & _
                         "Insert Into [DatabaseVersion] Values ('10.5.0',10,5,'TaxPro Payroll')"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub
End Module
