' Upgrades a SQL Server database through the shared connection cnTpForms, with each public Sub
' applying the changes for one version number. Every step puts a T-SQL statement in the
' module-level DBUpdatestring, wraps it in a new SqlCommand stored in the shared DBUpdateCommand,
' removes the timeout and runs it with ExecuteNonQuery. The larger steps add nullable columns or
' create tables. Every step ends by replacing the contents of [DatabaseVersion] with a single row
' naming its own version, so whichever step runs last decides the recorded version. The two shared
' variables are overwritten by every statement, so two of these methods must not run at the same
' time against the same module state.
Imports System.Data.SqlClient
Partial Module DBPatches

    ''' <summary>
    ''' Adds fee, certificate, registration, minor-head and previous-return columns to the challan,
    ''' deductor and 24Q/26Q tables. It then creates two tables, adds section 87A rebate columns to
    ''' the salary tables and stamps version 13.1.0. The statements are independent, so their order
    ''' only matters for the final version stamp, which must come last.
    ''' </summary>
    Public Sub Update13_1_0()
        ' When a statement fails, execution continues at the next statement, so running the step
        ' again is tolerated: an existing column or table makes that one statement fail and it is
        ' skipped. The same rule hides any real failure, and the method still stamps the new
        ' version.
        On Error Resume Next


        ' Each added column is nullable, so SQL Server can add it without a default, and existing
        ' rows read NULL until the application writes a value.
        DBUpdatestring = "Alter table [Challan] Add Fees float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        ' A CommandTimeout of 0 means the client waits without limit, because an ALTER on a large
        ' table can outlast the default timeout.
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' Added to a different table than the NumberOfCertificate columns further down, and with
        ' its own name.
        DBUpdatestring = "Alter Table [Salary TDS Transaction Details] Add CertificateNo nvarchar(50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [DeductorInfo] Add TANRegNo nvarchar(50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Form 26Q Challan Details] Add Fees float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' nvarchar(MAX) places no length limit on MinorHead, unlike the nvarchar(50) used for the
        ' other text columns in this step.
        DBUpdatestring = "Alter Table [Form 26Q Challan Details] Add MinorHead nvarchar(MAX) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Form 24Q Challan Details] Add Fees float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form 24Q Challan Details] Add MinorHead nvarchar(MAX) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form 26Q TDS Details] Add NumberOfCertificate nvarchar(50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form 24Q TDS Details] Add NumberOfCertificate nvarchar(50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' WhetherFiledPrevReturn is an int rather than a bit, so the schema does not restrict it
        ' to 0 and 1, and it is NULL for every return saved before this step.
        DBUpdatestring = "Alter Table [Form No 24Q] Add WhetherFiledPrevReturn int Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form No 24Q] Add PrevTokenNo nvarchar(50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form No 26Q] Add WhetherFiledPrevReturn int Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form No 26Q] Add PrevTokenNo nvarchar(50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' The table is created without a primary key, unique constraint or index. The schema
        ' therefore accepts several rows with the same OrganizationIndex, FY, Form and Quarter,
        ' and any code that looks up a token must deal with duplicates. Once the table exists,
        ' this CREATE fails on later runs and is skipped.
        DBUpdatestring = "CREATE TABLE [dbo].[PreviousTokenNumber](" & _
"[OrganizationIndex] [bigint] NULL," & _
"[FY] [nvarchar](10) NULL," & _
"[Form] [nvarchar](10) NULL," & _
"	[Quarter] [nvarchar](10) NULL," & _
"	[PreviousTokenNo] [nvarchar](30) NULL" & _
") ON [PRIMARY]"

        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' SpreadFile is varbinary(max), so the whole file is stored as an opaque byte blob in the
        ' row. The two margins are plain integers, with no unit fixed by the schema.
        DBUpdatestring = "CREATE TABLE [dbo].[IncrementLetterSetting](" & _
"[DeductorAssesseeNo] [bigint] NULL," & _
"	[MarginLeft] [int] NULL," & _
"	[MarginTop] [int] NULL," & _
"	[SpreadFile] [varbinary](max) NULL" & _
") ON [PRIMARY]"

        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Rebate87A and TaxAfterRebate are added as a pair to [Annual Salary Details]. Only
        ' Rebate87A is added to [Employee TDS Computation Details] below.
        DBUpdatestring = "Alter Table [Annual Salary Details] Add Rebate87A float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Annual Salary Details] Add TaxAfterRebate float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Employee TDS Computation Details] Add Rebate87A float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' This is a nullable bit, so existing deductors read NULL rather than 0, and code testing
        ' the flag has to treat NULL as "not set".
        DBUpdatestring = "Alter table [Deductor Option Details] add [DoNotShowTDSDetailsInDefaultPayslip] [bit] NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The DELETE and the INSERT are joined with vbNewLine and sent as one batch without an
        ' explicit transaction. The table ends up with exactly one row, here ('13.1.0', 13, 1,
        ' product label). The INSERT has no column list, so it depends on [DatabaseVersion] having
        ' exactly four columns in this order.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & vbNewLine & "Insert Into [DatabaseVersion] Values ('13.1.0',13,1,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Adds taxable-salary, TDS, surcharge, rebate and higher-rate columns to the Form 24Q salary
    ''' detail table, the two Form 16 tables and [Annual Salary Details], then stamps version
    ''' 14.0.0. All the additions are nullable floats, except WhetherHigherRate, which is text.
    ''' </summary>
    Public Sub Update14_0_0()
        On Error Resume Next

        ' The current and previous employer figures are kept in separate columns, so a total such
        ' as TotalTDS below is stored as its own column and not computed by the database.
        DBUpdatestring = "Alter Table [Form 24Q Sal DetailNew] Add CurrEmployerTaxableSal float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form 24Q Sal DetailNew] Add PrevEmployerTaxableSal float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form 24Q Sal DetailNew] Add IncomeTax float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form 24Q Sal DetailNew] Add Rebate87A float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Form 24Q Sal DetailNew] Add TDSCurrEmployer float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form 24Q Sal DetailNew] Add TDSPrevEmployer float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' This is stored as nvarchar(20) text rather than a bit, so the schema puts no limit on
        ' the values it may hold.
        DBUpdatestring = "Alter Table [Form 24Q Sal DetailNew] Add WhetherHigherRate nvarchar(20) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [ReportSalaryDetailsForm16new] Add PrevEmployerTaxableSal float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [ReportSalaryDetailsForm16new] Add TDSPrevEmployer float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [ReportSalaryDetailsForm16new] Add TDSCurrEmployer float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' BalanceTaxPayable is a plain stored column, and the database does not keep it consistent
        ' with TotalTDS or the other figures.
        DBUpdatestring = "Alter Table [ReportSalaryDetailsForm16new] Add TotalTDS float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [ReportSalaryDetailsForm16new] Add BalanceTaxPayable float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [ReportSalaryDetailsForm16new] Add Surcharge float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' This table uses the name PrevEmployerTaxableIncome, while the Form 24Q and report tables
        ' above use PrevEmployerTaxableSal. Queries across the tables must use each table's own
        ' name.
        DBUpdatestring = "Alter Table [FormNo16NewCorp] Add PrevEmployerTaxableIncome float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [FormNo16NewCorp] Add Surcharge float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [FormNo16NewCorp] Add TDSCurrEmployer float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [FormNo16NewCorp] Add TDSPrevEmployer float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [FormNo16NewCorp] Add TotalTDS float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [FormNo16NewCorp] Add BalanceTaxPayable float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' [Annual Salary Details] already received Rebate87A in step 13.1.0. This step adds only
        ' the previous-employer and higher-rate columns.
        DBUpdatestring = "Alter Table [Annual Salary Details] Add PrevEmployerTaxableIncome float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Annual Salary Details] Add TDSPrevEmployer float Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Annual Salary Details] Add WhetherHigherRate nvarchar(20) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Same single-row replacement as in 13.1.0, now recording 14.0.0 as major 14, minor 0.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & vbNewLine & "Insert Into [DatabaseVersion] Values ('14.0.0',14,0,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Makes no schema change and only records version 13.0.0. Its place below 14.0.0 in the module
    ''' has no effect, because only the order in which callers invoke the steps counts.
    ''' </summary>
    Public Sub Update13_0_0()
        On Error Resume Next

        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & vbNewLine & "Insert Into [DatabaseVersion] Values ('13.0.0',13,0,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Only records version 15.0.0, with no schema change.
    ''' </summary>
    Public Sub Update15_0_0()
        On Error Resume Next

        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & vbNewLine & "Insert Into [DatabaseVersion] Values ('15.0.0',15,0,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Only records version 15.1.0, with no schema change.
    ''' </summary>
    Public Sub Update15_1_0()
        On Error Resume Next

        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & vbNewLine & "Insert Into [DatabaseVersion] Values ('15.1.0',15,1,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Only records version 17.0.0. It has no On Error Resume Next, so a failure in the
    ''' DELETE/INSERT batch, or in creating or running the command, is raised to the caller instead
    ''' of being skipped.
    ''' </summary>
    Public Sub Update17_0_0()

        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & vbNewLine & "Insert Into [DatabaseVersion] Values ('17.0.0',17,0,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Only records version 18.0.0. As in 17.0.0, any SqlException is raised to the caller.
    ''' </summary>
    Public Sub Update18_0_0()

        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & vbNewLine & "Insert Into [DatabaseVersion] Values ('18.0.0',18,0,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Only records version 19.0.0. As in 17.0.0, any SqlException is raised to the caller.
    ''' </summary>
    Public Sub Update19_0_0()

        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & vbNewLine & "Insert Into [DatabaseVersion] Values ('19.0.0',19,0,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Adds a UAN text column to the employee and monthly report tables, creates the PFeReturn
    ''' table and stamps version 16.0.0. Unlike the other steps, it sets DBUpdateCommand to Nothing
    ''' after each statement. This only drops the module's reference to the command and does not
    ''' call Dispose on it.
    ''' </summary>
    Public Sub Update16_0_0()
        On Error Resume Next

        ' UAN is nvarchar(20) text, so leading zeros are kept and the length is capped at 20
        ' characters.
        DBUpdatestring = "Alter Table [EmployeeInfo] Add [UAN] [nvarchar](20) NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdateCommand = Nothing

        DBUpdatestring = "Alter Table [Report Monthly Basic Details] Add [UAN] [nvarchar](20) NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdateCommand = Nothing

        ' SrNo is IDENTITY(1,1): the server assigns 1, 2, 3 and so on to new rows, and inserts
        ' must leave the column out. SrNo is also the clustered primary key, so rows are stored in
        ' insertion order. The wage and contribution columns are int, so they hold whole amounts
        ' only. The date columns are nvarchar(10) text, so the server does not validate them as
        ' dates.
        DBUpdatestring = "CREATE TABLE [dbo].[PFeReturn](" & _
                    "	[DeductorAssesseeNo] [bigint] NULL," & _
                    "	[FY] [bigint] NULL," & _
                    "	[EmployeeID] [bigint] NULL," & _
                    "	[SrNo] [bigint] IDENTITY(1,1) NOT NULL," & _
                    "	[PFMonth] [nvarchar](10) NULL," & _
                    "	[MemberId] [int] NULL," & _
                    "	[MemberName] [nvarchar](100) NULL," & _
                    "	[EPFWages] [int] NULL," & _
                    "	[EPSWages] [int] NULL," & _
                    "	[EPFContDue] [int] NULL," & _
                    "	[EPFContRemmited] [int] NULL," & _
                    "	[EPSContDue] [int] NULL," & _
                    "	[EPSContRemmited] [int] NULL," & _
                    "	[DiffEPFSContDue] [int] NULL," & _
                    "	[DiffEPFSContRemmited] [int] NULL," & _
                    "	[NCPDays] [int] NULL," & _
                    "	[RefOfAdvance] [int] NULL," & _
                    "	[ArrearEPFWages] [int] NULL," & _
                    "	[ArrearEPFEEShare] [int] NULL," & _
                    "	[ArrearEPFERShare] [int] NULL," & _
                    "	[ArrearEPS] [int] NULL," & _
                    "	[FatherName] [nvarchar](100) NULL," & _
                    "	[RelationspWithMem] [nvarchar](10) NULL," & _
                    "	[DOB] [nvarchar](10) NULL," & _
                    "	[Gender] [nvarchar](10) NULL," & _
                    "	[DateofJoinEPF] [nvarchar](10) NULL," & _
                    "	[DateofJoinEPS] [nvarchar](10) NULL," & _
                    "	[DateofExitfrmEPF] [nvarchar](10) NULL," & _
                    "	[DateofExitfrmEPS] [nvarchar](10) NULL," & _
                    "	[Reasonforleaving] [nvarchar](150) NULL, CONSTRAINT [PK_PFeReturn] PRIMARY KEY CLUSTERED " & _
                    "(	[SrNo] ASC)WITH " & _
                    "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " & _
                    "ON [PRIMARY]) ON [PRIMARY]"
        ' When PFeReturn already exists, this CREATE fails and On Error Resume Next moves on to
        ' the version stamp.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdateCommand = Nothing

        ' Replaces the version row with ('16.0.0', 16, 0, product label), as in the other steps,
        ' even if an earlier statement in this method was skipped because it failed.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & vbNewLine & "Insert Into [DatabaseVersion] Values ('16.0.0',16,0,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


    End Sub

End Module
