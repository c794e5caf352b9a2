' Applies one round of schema changes to the SQL Server database on cnTpForms, then rewrites the
' DatabaseVersion table so it records the new schema level. UpdateDatabaseFrom970 sends each
' statement through the shared DBUpdatestring and DBUpdateCommand variables as its own command on
' that one connection, so the connection must already be open. The order matters: tables and
' columns are created before the statements that fill or extend them. Because errors are
' suppressed, the version rows are still rewritten even when earlier statements fail.
Imports System.Data.SqlClient

Partial Module DBPatches


    Public Sub UpdateDatabaseFrom970()
        ' With errors suppressed, any statement that fails is skipped and the next one still runs.
        ' A statement may fail because its column or table already exists, so running this again
        ' is harmless.
        On Error Resume Next
        DBUpdatestring = "Alter Table [AirMailSalaryDetails] Add [LeaveEncashment] [float] Null"

        ' This first command keeps the default SqlCommand timeout of 30 seconds. Every later
        ' command sets CommandTimeout to 0, which means no time limit, so long changes to large
        ' tables are not cut off.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.ExecuteNonQuery()

        ' Sets the length and allows nulls. This only widens the column if its current definition
        ' is shorter than 200.
        DBUpdatestring = "Alter Table [DeductorInfo] Alter Column [FirstName] [nvarchar] (200) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salary Structure] Alter Column [AllType] [nvarchar] (100) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salary Structure] Alter Column [DedType] [nvarchar] (100) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' SQL Server applies a multi-column ADD as one atomic statement. If any one of these four
        ' columns already exists, none of them is added.
        DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [AllowanaceEvaluationCriteria] [smallint] Null,[AllDayPerCondnValue] [float] Null,[IdDayPerMatchPaidValue] [smallint] Null,[ElseDayPerMatchPaidValue] [smallint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EmployeeInfo] Add [PhysicallyHandicapped] [bit] Null,[DisabilityPer] [int] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table AirMailSalaryDetails Add [TPADiff] [float] Null,[DADiff] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The composite primary key allows one row per deductor, employee and bonus date. This
        ' table must exist before the ALTERs below add AdvanceAdjusted, LoanAdjusted, ActualBonus
        ' and Bonus to it. If the CREATE fails because the table already exists, those ALTERs
        ' still run against the existing table.
        DBUpdatestring = "CREATE TABLE [dbo].[Bonus Details]( [DeductorAssesseeNo] [bigint] NOT NULL,[EmployeeID] [bigint] NOT NULL,[BonusDate] [smalldatetime] NOT NULL,[BonusDescription] [nvarchar](max) NULL,CONSTRAINT [PK_Bonus Details] PRIMARY KEY CLUSTERED ([DeductorAssesseeNo] ASC,[EmployeeID] ASC, [BonusDate] Asc  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]  ) ON [PRIMARY]"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Advance Adjustment Details] Add [Remark] [nvarchar] (Max) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Advance Adjustment Details] Add [BonusDate] [smallDatetime] null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Bonus Details] Add [AdvanceAdjusted] [float] Null,[LoanAdjusted] [float] Null,[ActualBonus] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Bonus Details] Add [Bonus] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Loan Intstallment details] Add [Remark] [nvarchar] (Max) Null,[BonusAdjustDate] [Datetime] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [DoNotShowBonusColumn] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [DedMode] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Report Monthly Basic Details] Add [BankBranchName] [nvarchar] (200) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [ShowAllAllandDed] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter table EmployeeInfo Add [MaritalStatus] [smallint]  null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The column must be added here, in its own command, before the following UPDATE can refer
        ' to it.
        DBUpdatestring = "Alter Table [Employee Branch Info] Add [BranchState] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' There is no WHERE clause, so every row's BranchState is overwritten with its State
        ' value. This also happens on a rerun where the ADD above was skipped.
        DBUpdatestring = "Update [Employee Branch Info] Set BranchState=State"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table  [Deductor Option Details] Add [ShowAdvanceSummary] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Creates a work table with no key, so duplicate rows are possible. AdDate is stored as
        ' text of at most 10 characters rather than as a date.
        DBUpdatestring = "Create Table [TempAdvance] ([EmployeID] [bigint] Null,[AdDate] [nvarchar] (10) Null,[AdvanceTaken] [float] Null,[AdvanceDeducted] [float] Null,[AdvanceBalance] [float] Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adding an identity column numbers the existing rows from 1 in steps of 1. A table can
        ' hold only one identity column, so this fails, and is skipped, if the table already has
        ' one.
        DBUpdatestring = "Alter Table [Employee Provident Fund Challan Details] Add [ChallanSeqID] [bigint] identity(1,1)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter table [Form No 12A] Add [ReturnSeqID] [bigint] Identity (1,1)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter table [Form No 12A] Add [Branch] nvarchar(Max)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [UseStatewisePFAndESICRegDetails] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor PF Details] Add [PFState] [nvarchar] (50) Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Establishment ESIC Details] Add [ESICState] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Existing Basic Info rows receive sequential FormSrNo values. These values are what the
        ' UPDATE below copies into Form No 5 Info.
        DBUpdatestring = "Alter Table [Form No 5 Basic Info] Add  [FormSrNo] [bigint] Identity (1,1),[Branch] [nvarchar] (Max) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Because the column is NOT NULL with a default, existing rows are filled with 0. Rows
        ' with no matching Basic Info row keep that 0 after the UPDATE below.
        DBUpdatestring = "Alter Table [Form No 5 Info] Add [FormSrNo] [bigint] Not Null Default 0"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Rows are matched on AssesseeNo, AY and Month. For example, if a Basic Info row for one
        ' assessee, year and month received FormSrNo 3 above, every Info row with those same three
        ' values is set to 3.
        DBUpdatestring = "Update [Form No 5 Info] Set FormSrNo=[Form No 5 Basic Info].FormSrNo From [Form No 5 Basic Info] Where [Form No 5 Info].AssesseeNo=[Form No 5 Basic Info].AssesseeNo And [Form No 5 Info].AY=[Form No 5 Basic Info].AY And [Form No 5 Info].Month=[Form No 5 Basic Info].Month"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Numbers the existing Form No 10 rows from 1 in the same way as the other identity
        ' columns.
        DBUpdatestring = "Alter Table [Form No 10] Add [FormSrNo] [bigint] identity (1,1)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form No 10] Add [Branch] [nvarchar] (Max) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' This column is nullable and no UPDATE follows it, so existing Form No 10 Info rows keep
        ' NULL here.
        DBUpdatestring = "Alter Table [Form No 10 Info] Add [FormSrNo] [bigint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Widens Branch to nvarchar(max) and allows nulls, matching the Branch columns added to
        ' the form tables above.
        DBUpdatestring = "Alter Table [Employee Provident Fund Challan Details] Alter Column [Branch] [nvarchar] (Max) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The identity column gives existing ESIC challan rows sequential IDs starting at 1.
        DBUpdatestring = "Alter Table [ESIC Challan Details] Add [ChallanID] [bigint] Identity (1,1)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [ESIC Challan Details] Alter Column Branch nvarchar (Max) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The DELETE and both INSERTs are joined with line breaks into one batch, so they run in a
        ' single ExecuteNonQuery call. If every part succeeds, exactly two version rows remain,
        ' each with four values, one for each product label.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring + vbCrLf + "Insert Into [DatabaseVersion] Values ('9.8.0',9,8,'TaxPro EnterPrize')"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Insert Into [DatabaseVersion] Values ('9.8.0',9,8,'TaxPro Payroll')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub


End Module
