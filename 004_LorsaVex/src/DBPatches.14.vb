' Brings the SQL Server schema forward one step per procedure. Each Sub runs a fixed series of DDL
' and data statements through a new SqlCommand on the shared connection cnTpForms, reusing the
' module-level DBUpdatestring and DBUpdateCommand for every step. Each step runs under On Error
' Resume Next, so a statement that fails, for example because a column or table already exists, is
' skipped and the next one still runs. Every procedure ends by clearing DatabaseVersion and
' inserting two rows with the new version, and the version each one writes matches the number in
' the next procedure's name, so they are meant to run in that order.
Imports System.Data.SqlClient
Partial Module DBPatches


    ''' <summary>
    ''' Adds option flags and a paid-amount column, then stamps version 10.2.0. The version rows are
    ''' written whether or not the earlier steps succeeded, because the error handler skips past any
    ''' failure.
    ''' </summary>
    Sub UpdateDatabaseFrom101()
        On Error Resume Next
        ' The new columns are nullable bit and have no default, so rows that already exist read
        ' NULL rather than 0 until something sets them.
        DBUpdatestring = "Alter Table [Deductor Option Details] Add [ConsiderOTINPFPTESICCalculation] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        ' A timeout of 0 removes the ADO.NET command time limit. A long ALTER on a large table
        ' then waits until it finishes instead of failing after the default 30 seconds.
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [AlwaysEmailCustomizPayslip] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [RoundAllowanceInPayscale] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [AlwaysRoundESICFundToNextDigit] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [LicenseDetails] Set RenewalDue='" & EncryptString("30/04/2010").ToString & "' Where RenewalDue Is Null or RenewalDue = ''"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Quarterly TDS Details] Add [AmountPaid] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' ComputePTOnAddEarning is added here and again in UpdateDatabaseFrom102. On a database
        ' that already has the column, the second ALTER raises an error that the handler skips.
        DBUpdatestring = "Alter Table [Deductor Option Details] Add [ComputePTOnAddEarning] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' The delete and both inserts go in one batch, separated by CRLF, so the table ends with
        ' just the two product rows at 10.2.0. The values are positional, so the inserts depend on
        ' the table's column order, and 10 and 2 repeat the parts of '10.2.0'.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring += vbCrLf & "Insert Into [DatabaseVersion] Values ('10.2.0',10,2,'TaxPro EnterPrize')"
        DBUpdatestring += vbCrLf & "Insert Into [DatabaseVersion] Values ('10.2.0',10,2,'TaxPro Payroll')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Adds the other-savings table, matching AirMail salary columns, a variable-allowance flag, a
    ''' receipt number and a monthly variable-deduction table, then stamps 10.3.0.
    ''' </summary>
    Sub UpdateDatabaseFrom102()
        On Error Resume Next

        ' This table has an identity SID but no primary key or clustered index, unlike the tables
        ' created later. The tab characters inside the strings are only whitespace to SQL Server.
        DBUpdatestring = "CREATE TABLE [dbo].[Airmail Other Savings](" & _
                "[SID] [bigint] IDENTITY(1,1) NOT NULL," & _
                "	[FY] [varchar](10) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
                "[DeductorID] [bigint] NULL," & _
                "[Emp_Code] [varchar](15) COLLATE SQL_Latin1_General_CP1_CI_AS NULL," & _
                "[Other80CCE] [float] NULL," & _
                "[Other80CCF] [float] NULL," & _
                "	[OtherChapVI] [float] NULL," & _
                "	[Other80CCC] [float] NULL," & _
                "[Other80D] [float] NULL," & _
                "[Other80DD] [float] NULL," & _
                "	[Other80DDB] [float] NULL," & _
                "	[Other80E] [float] NULL," & _
                "[Other80G] [float] NULL," & _
                "[Other80GG] [float] NULL," & _
                "[HouseInterest] [float] NULL)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Each column gets its own ALTER so that one already present does not stop the rest from
        ' being added.
        DBUpdatestring = "Alter Table [AirMailSalaryDetails]  Add [Other80CCE] [float] NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [AirMailSalaryDetails]  Add [Other80CCF] [float] NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [AirMailSalaryDetails]  Add [OtherChapVIA] [float] NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [AirMailSalaryDetails]  Add [HouseInterest] [float] NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [AirMailSalaryDetails]  Add [TotalIncome] [float] NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [AirMailSalaryDetails]  Add [AllowableDeduction] [float] NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The same column is also added in UpdateDatabaseFrom101. When that step already ran, this
        ' ALTER fails and execution continues with the next step.
        DBUpdatestring = "Alter Table [Deductor Option Details] Add [ComputePTOnAddEarning] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [AllowanceVariable] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' nvarchar(20) limits receipt numbers to 20 characters. Under default settings, longer
        ' values raise a truncation error on insert or update.
        DBUpdatestring = "Alter Table [DeductorFormReturnStatusInfo] Add [ReceiptNo] [nvarchar] (20) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' The ID identity is the clustered primary key, so several rows may share the same
        ' employee, FY, month and deduction column number. Nothing in this schema stops such
        ' duplicates.
        DBUpdatestring = "CREATE TABLE [dbo].[Monthly Variable Deduction](" & _
                            "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                            "[DeductorAssesseeNo] [bigint] NULL," & _
                            "[EmployeeID] [bigint] NULL," & _
                            "	[FY] [nvarchar](20) NULL," & _
                            "	[SalMonth] [nvarchar](20) NULL," & _
                            "	[VariableDeductionColumn] [int] NULL," & _
                            "	[VariableDeductionAmount] [float] NULL," & _
                            " CONSTRAINT [PK_Monthly Variable Deduction_1] PRIMARY KEY CLUSTERED " & _
                            "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                            ") ON [PRIMARY]"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Stamps 10.3.0 the same way as the previous procedure: delete everything, then insert one
        ' row per product in a single batch.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring += vbCrLf & "Insert Into [DatabaseVersion] Values ('10.3.0',10,3,'TaxPro EnterPrize')"
        DBUpdatestring += vbCrLf & "Insert Into [DatabaseVersion] Values ('10.3.0',10,3,'TaxPro Payroll')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Adds a mobile-number column to the authority table and four form tables, creates tables for
    ''' 24G statements and PT challans, extends payslip settings, and stamps 10.4.0.
    ''' </summary>
    Sub UpdateDatabaseFrom103()
        On Error Resume Next

        ' The same column goes onto five tables in five separate statements, so a table that
        ' already has it does not block the others.
        DBUpdatestring = "Alter Table [TDS Authority Details] Add [PRMobileNo] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form No 24Q] Add [PRMobileNo] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form No 26Q] Add [PRMobileNo] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form No 27Q] Add [PRMobileNo] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form No 27EQ] Add [PRMobileNo] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' SrNo is the identity and clustered primary key even though it is declared last. Every
        ' other column is nullable, so rows are told apart only by SrNo.
        DBUpdatestring = "CREATE TABLE [dbo].[Form 24G TDS Details](" & _
                        "[OrganisationId] [bigint] NULL," & _
                        "[AssesseeNo] [bigint] NULL," & _
                        "[AY] [nvarchar](50) NULL," & _
                        "[MonthName] [nvarchar](50) NULL," & _
                        "[ReturnType] [nvarchar](50) NULL," & _
                        "[DDOType] [nvarchar](50) NULL," & _
                        "[DDORegNo] [nvarchar](50) NULL," & _
                        "	[DDOCode] [nvarchar](50) NULL," & _
                        "	[TANOFDDO] [nvarchar](50) NULL," & _
                        "	[NameOfDDO] [nvarchar](50) NULL," & _
                        "[Address1] [nvarchar](50) NULL," & _
                        "	[Address2] [nvarchar](50) NULL," & _
                        "	[Address3] [nvarchar](50) NULL," & _
                        "	[Address4] [nvarchar](50) NULL," & _
                        "	[City] [nvarchar](50) NULL," & _
                        "	[DDOState] [nvarchar](50) NULL," & _
                        "	[PinCode] [nvarchar](50) NULL," & _
                        "	[Email] [nvarchar](50) NULL," & _
                        "[TaxDeducted] [float] NULL," & _
                        "	[TDSRemitted] [float] NULL," & _
                        "	[NatureOfDeduction] [nvarchar](50) NULL," & _
                        "[DDOMapping] [nvarchar](50) NULL," & _
                        "[SrNo] [bigint] IDENTITY(1,1) NOT NULL," & _
                        " CONSTRAINT [PK_Form 24G TDS Details] PRIMARY KEY CLUSTERED " & _
                        "([SrNo] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Created with no key or identity column, so the schema does not prevent duplicate rows
        ' for the same assessee, AY and month. Fixed lengths such as 6 for PIN codes and 10 for
        ' the mobile number cap what can be stored.
        DBUpdatestring = "CREATE TABLE [dbo].[Form24G](" & _
        "[AssesseNo] [bigint] NULL,	[AY] [nvarchar](50) NULL,[MonthName] [nvarchar](50) NULL,[AccOffIdentNo] [nvarchar](50) NULL,[AccOffName] [nvarchar](50) NULL,[AccPAORegNo] [nvarchar](50) NULL,[AccAddress1] [nvarchar](50) NULL,[AccAddress2] [nvarchar](50) NULL,[AccAddress3] [nvarchar](50) NULL,[AccAddress4] [nvarchar](50) NULL,[AccCity] [nvarchar](30) NULL,[ACCState] [nvarchar](50) NULL,[AccPINCode] [nvarchar](6) NULL,[AccEmailId] [nvarchar](50) NULL,[AccSTDcode] [nvarchar](5) NULL,[AccPhoneNo] [nvarchar](25) NULL,[RespPersName] [nvarchar](50) NULL,[RespPersDesig] [nvarchar](50) NULL,[RespAddress1] [nvarchar](50) NULL,[RespAddress2] [nvarchar](50) NULL,[RespAddress3] [nvarchar](50) NULL,	[RespAddress4] [nvarchar](50) NULL,	[RespCity] [nvarchar](30) NULL,	[RespState] [nvarchar](50) NULL,[RespPINCode] [nvarchar](6) NULL,[RespEmailId] [nvarchar](50) NULL,	[RespSTDcode] [nvarchar](5) NULL,[RespPhoneNo] [nvarchar](25) NULL,	[RespMobNo] [nvarchar](10) NULL,[StmtFiled] [nvarchar](50) NULL,[StmtProvsNo] [nvarchar](25) NULL,[CatDeducStateName] [nvarchar](50) NULL,[CatDeductorMinistory] [nvarchar](50) NULL,[CatDeductorSubMinistory] [nvarchar](50) NULL,[StmtSummCntDistntDDOs] [nvarchar](50) NULL,	[StmtSummNoEntries5] [nvarchar](50) NULL,	[StmtTotTDSTCSAmountRep] [float] NULL,	[StmtTotTDSTCSRemGovAcc] [float] NULL,	[OrganisationId] [int] NULL,	[TransferVoucher] [nvarchar](50) NULL,	[ReturnType] [nvarchar](50) NULL,	[DDOAdded] [int] NULL,	[DDOUpdated] [int] NULL,	[DDODeleted] [int] NULL,	[VerfPerName] [nvarchar](50) NULL,	[VerfPerPlace] [nvarchar](50) NULL) ON [PRIMARY]"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Uses the same layout as the 24G details table, with a trailing SrNo identity as the
        ' clustered key. PaymentDate is text, so SQL Server stores whatever string the caller
        ' writes and does not check it as a date.
        DBUpdatestring = "CREATE TABLE [dbo].[PTChallanDetails](" & _
                "[AssesseNo] [bigint] NULL," & _
                "[FY] [nvarchar](50) NULL," & _
                "[ReturnPeriod] [nvarchar](50) NULL," & _
                "[Branch] [nvarchar](50) NULL," & _
                "[ChalanNo] [nvarchar](50) NULL," & _
                "[Amount] [float] NULL," & _
                "	[PaymentDate] [nvarchar](50) NULL," & _
                "[NameofBank] [nvarchar](50) NULL," & _
                "	[BranchName] [nvarchar](50) NULL," & _
                "[SrNo] [bigint] IDENTITY(1,1) NOT NULL," & _
                " CONSTRAINT [PK_PTChallanDetails] PRIMARY KEY CLUSTERED " & _
                "([SrNo] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                ") ON [PRIMARY]"

        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The four columns in this one ALTER are applied together. If any of them already exists,
        ' SQL Server rejects the whole statement, none is added, and the handler moves on.
        DBUpdatestring = "Alter Table [PayslipSetting] Add [PaidLeavesHeading] [nvarchar](100) NULL," & _
                                "[PaidLeavesLabel1] [nvarchar](100) NULL," & _
                                "[PaidLeavesLabel2] [nvarchar](100) NULL," & _
                                "[PaidLeavesLabel3] [nvarchar](100) NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Like the other option flags, ShowMonthDay starts as NULL for every existing Deductor
        ' Option Details row.
        DBUpdatestring = "Alter Table [Deductor Option Details] Add [ShowMonthDay] [bit] NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The final stamp writes 10.4.0 for both product rows. It runs even when some of the table
        ' creations above were skipped because the tables already existed.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring += vbCrLf & "Insert Into [DatabaseVersion] Values ('10.4.0',10,4,'TaxPro EnterPrize')"
        DBUpdatestring += vbCrLf & "Insert Into [DatabaseVersion] Values ('10.4.0',10,4,'TaxPro Payroll')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub
End Module
