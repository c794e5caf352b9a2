' Upgrades the schema and data of a SQL Server database to version 10.0.0 by sending a fixed
' series of DDL and DML statements, each as its own SqlCommand over the shared connection
' cnTpForms. Every step overwrites the module-level DBUpdatestring and DBUpdateCommand before it
' runs, so the steps share only the connection and the database itself. The order carries meaning:
' columns are added before they are filled, data is copied out of MasterInfoLog and [Deductor
' Option For Overtime] before those tables are dropped, and key columns are made non-null before
' primary keys are laid on them. The version rows are rewritten as the last step.
Imports System.Data.SqlClient

Partial Module DBPatches


#Region "Patches For EnterPrize 10.0.0 from 9.8.0 "
    ''' <summary>
    ''' Runs every step in sequence on cnTpForms, which must already be open because ExecuteNonQuery
    ''' and ExecuteScalar need an open connection.
    ''' </summary>
    Sub UpdateDatabaseFrom980()
        ' A failing step raises no error to the caller. For example, adding a column that already
        ' exists fails and the run goes on to the next statement, so the sub can be run again over
        ' a partly patched database.
        On Error Resume Next

        DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [FBPApplicable] [bit] Null,[FBPCarryForward] [bit] Null"
        ' CommandTimeout 0 lets a statement run with no time limit, which matters for updates over
        ' large tables; every later step uses the same pattern.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' MaterialID numbers rows from 1 upward by 1. If the table already exists, the CREATE
        ' fails and is skipped.
        DBUpdatestring = "Create Table [Material Supplied] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null," & _
                         "[MaterialID] [Bigint] Identity (1,1),[IssueDate] [smalldatetime] Null,[MaterialCost] [float] Null," & _
                         "[Remark] [nvarchar] (Max),[MaterialDescription] nvarchar (50) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Allowance Formulae List] Alter Column [Allowance] [nvarchar] (Max) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Message Management] Add [RespPerson] [nvarchar] (100) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' When an identity column is added to a table that already has rows, SQL Server numbers
        ' those rows. A table can hold only one identity column, so this step fails if [Employee
        ' Request] already has one.
        DBUpdatestring = "Alter Table [Employee Request] Add [ReqSrNo] [bigint] Identity (1,1)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EmployeeInfo] Add [PreventFromEmail] [bit] Null,[PreventEMmailFor] [smallint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [DeductorInfo] Add [ServiceNoticePeriod] [smallint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' The final statement is stored as a raw binary blob, one row per deductor and employee
        ' pair, with no key to prevent duplicates.
        DBUpdatestring = "Create Table [Employee Final Statement] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[FinalStateMent] [Varbinary] (Max) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Message Management] Add [Attchmnt] [varbinary] (Max) Null,[AttchmntName] [nvarchar] (Max) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EmployeeInfo] Add [MappedTO] [bigint] Null,[MappedFlag] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [DeductorInfo] Add [OURA] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()
        ' The UPDATE has no WHERE, so every row gets 1, existing ones included. It is a separate
        ' command from the ADD so that the new column already exists when this statement is
        ' compiled.
        DBUpdatestring = "Update [DeductorInfo] Set OURA=1"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EmployeeInfo] Add [ERUA] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()
        ' Like the OURA step, this sets every employee row to 1 each time the sub runs.
        DBUpdatestring = "Update [EmployeeInfo] Set ERUA=1"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EmployeeInfo] Add [SrNo] [bigint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [SortEmployeeBySrNo] [bit] Null,[AlwaysConsiderLeavesDeductionAsPerLastMonthPay] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table  [Organisation Leave Structure] Add [SetMnthlyLeaveMinMax] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EmployeeWiseLeaveStructure] Add [SetMnthlyLeaveMinMax] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' This table must exist before the UserID column is added to it further down.
        DBUpdatestring = "Create Table [Employee Transfer Log] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null," & _
                         "[TransferEvent] [smallint] Null,[OriginalEvent] [nvarchar] (Max) Null,[ChangedEvent] [nvarchar] (Max) Null," & _
                         "[TrnsferDate] [smalldatetime] Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' Checks the catalog for EmployeeInfo.EntryDate so that the add-and-backfill block runs
        ' only while that column is missing.
        DBUpdatestring = "Select Column_name 'Column Name',Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='EmployeeInfo' And Column_name='EntryDate'"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0
        ' ExecuteScalar returns Nothing when the query finds no row, that is, when the column is
        ' absent. If the query itself fails, Resume Next carries on with the first statement
        ' inside the block.
        If DBUpdateCommand.ExecuteScalar Is Nothing Then

            DBUpdatestring = "Alter Table [EmployeeInfo] Add [EntryDate] [smalldatetime] Null"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

            ' Copies entry dates from log rows of MasterDataType 1, matched by MasterInfoID to
            ' EmployeeID. This must run before MasterInfoLog is dropped later in the sub.
            DBUpdatestring = "Update [EmployeeInfo] Set EntryDate=MasterInfoLog.EntryDate From MasterInfoLog Where " & _
                             " EmployeeInfo.EmployeeID=MasterInfoLog.MasterInfoID And MasterInfoLog.MasterDataType=1"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

            ' Style 103 reads JoinDate as day/month/year text. Only employees still null after the
            ' log copy fall back to their join date.
            DBUpdatestring = "Update EmployeeInfo set EntryDate=convert(datetime,EmployeeInfo.JoinDate,103) Where EntryDate Is Null"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()
        End If

        ' Depends on [Employee Transfer Log] having been created above.
        DBUpdatestring = "Alter Table [Employee Transfer Log] Add [UserID] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [UseCalendarYearForLeaveStructure] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [AdjustLeaveInNextYear] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [DeductPTIn6MonForTamilnadu] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [DeducteeInfo] Add [EntryDate] [smalldatetime] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()
        ' Date.Now is turned into text under the application's current culture and placed in the
        ' SQL literal, where SQL Server parses it into smalldatetime. The Is Null filter leaves
        ' dates that are already set alone when the sub runs again.
        DBUpdatestring = "Update [DeducteeInfo] Set EntryDate='" & Date.Now & "' Where EntryDate Is Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [PurchaserInfo] Add [EntryDate] [smalldatetime] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Update [PurchaserInfo] Set EntryDate='" & Date.Now & "' Where EntryDate Is Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Other Client Details] Add [EntryDate] [smalldatetime] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Update [Other Client Details] Set EntryDate='" & Date.Now & "' Where EntryDate Is Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' Catches the employees the block above left null, those with neither a matching log row
        ' nor a JoinDate that converts. If the block was skipped, it catches any row whose
        ' EntryDate is still empty.
        DBUpdatestring = "Update [EmployeeInfo] Set EntryDate='" & Date.Now & "' Where EntryDate Is Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' Dropped only after the EmployeeInfo backfill has read from it.
        DBUpdatestring = "Drop Table [MasterInfoLog] "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' The composite primary key allows one target per deductor, FY, month and employee. With
        ' IGNORE_DUP_KEY OFF, inserting a repeated combination raises an error instead of being
        ' silently discarded.
        DBUpdatestring = "CREATE TABLE [dbo].[Employee Target Sheet]( " & _
                         vbTab & "[DeductorAssesseeNo] [bigint] NOT NULL, " & _
                         " [FY] [nvarchar](50) NOT NULL, " & _
                         " [TargetMonth] [nvarchar](5) NOT NULL, " & _
                         "[EmployeeID] [bigint] NOT NULL, " & _
                         "[Target] [float] NULL, " & _
                         "[TargetUnit] [nvarchar](20) NULL, " & _
                         "[Remark] [nvarchar](max) NULL, " & _
                         "CONSTRAINT [PK_Employee Target Sheet] PRIMARY KEY CLUSTERED " & _
                         " ( " & _
                         " [DeductorAssesseeNo] ASC, " & _
                         "[FY] ASC, " & _
                         " [TargetMonth] ASC, " & _
                         "[EmployeeID] Asc " & _
                         " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                         ") ON [PRIMARY]"

        ' The same execution pattern as elsewhere, split over two lines.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' AttColor is stored as text. Only attendance codes 1 and 5 are changed.
        DBUpdatestring = "Update ManualAttendanceCodes Set AttColor='-657931' Where AttCodeID=1"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Update ManualAttendanceCodes Set AttColor='-2302756' Where AttCodeID=5"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Daily Attendance Register] Add [AlternateReqStatus] [int] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' Widens Formula to nvarchar(max), matching the earlier widening of Allowance in the same
        ' table.
        DBUpdatestring = "Alter Table [Allowance Formulae List] Alter Column [Formula] [nvarchar] (Max) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [DonotInCludeInTaxComputation] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' The identity fills every existing salary-structure row with a number, which the primary
        ' key added further down needs. This step must come before that constraint.
        DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [AllDedNo] [bigint] Identity (1,1)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' These columns receive the values copied in the next step. That update also writes
        ' ShowOvertimeColumn, which is not added here, so it relies on that column already
        ' existing in [Deductor Option Details].
        DBUpdatestring = "Alter Table [Deductor Option Details] Add " & _
                         "[ShowCommissionColumn] [bit] Null,[AlwaysGiveFixedAllowance] [bit] Null,[ShowSpecialDeductionColumn] [bit] Null, " & _
                         "[SpecialDeductionDescription] [nvarchar] (50) Null,[SpecialAllowanceDescription] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' An UPDATE with FROM joins on DeductorAssesseeNo. Deductors with no row in the overtime
        ' table keep their current values, so the columns just added stay null for them.
        DBUpdatestring = "Update [Deductor Option Details] Set " & _
                         "ShowOvertimeColumn=[Deductor Option For Overtime].ShowOvertimeColumn,ShowCommissionColumn=[Deductor Option For Overtime].ShowCommissionColumn, " & _
                         "AlwaysGiveFixedAllowance=[Deductor Option For Overtime].AlwaysGiveFixedAllowance, " & _
                         "ShowSpecialDeductionColumn=[Deductor Option For Overtime].ShowSpecialDeductionColumn,SpecialDeductionDescription=[Deductor Option For Overtime].SpecialDeductionDescription," & _
                         "SpecialAllowanceDescription=[Deductor Option For Overtime].SpecialAllowanceDescription " & _
                         "From [Deductor Option For Overtime] Where " & _
                         " [Deductor Option Details].DeductorAssesseeNo=[Deductor Option For Overtime].DeductorAssesseeNo"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' Runs after the copy above, because the copy reads from this table.
        DBUpdatestring = "drop Table [Deductor Option For Overtime]"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' Leaves ShowOvertimeColumn as a nullable bit in its new home.
        DBUpdatestring = "Alter Table [Deductor Option Details] Alter Column [ShowOvertimeColumn] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' Depends on AllDedNo having been filled by the identity added earlier. It fails if the
        ' table already has a primary key.
        DBUpdatestring = "Alter Table [Deductor Salary Structure] ADD CONSTRAINT pk_SalaryStructure PRIMARY KEY (AllDedNo)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' Each key column is made non-null before the primary key below is added, because SQL
        ' Server does not allow nullable primary-key columns. This ALTER fails if any row already
        ' holds NULL in the column.
        DBUpdatestring = "Alter Table [Deductor Salray Detail] Alter Column [DeductorAssesseeNo] [bigint] Not Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salray Detail] Alter Column [DeductorId] [bigint] Not Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salray Detail] Alter Column [EmployeeId] [bigint] Not Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' Narrowing AY to nvarchar(8) fails if any stored value is longer than 8 characters. In
        ' that case the column stays nullable and the primary key below fails too.
        DBUpdatestring = "Alter Table [Deductor Salray Detail] Alter Column [AY] [nvarchar] (8) Not Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salray Detail] Alter Column [MonthName] [nvarchar] (10) Not Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' The key covers DeductorAssesseeNo, DeductorId, EmployeeId, AY and MonthName. It is
        ' created only if no two rows share all five values and all five columns are already
        ' non-null.
        DBUpdatestring = "Alter Table [Deductor Salray Detail] Add Constraint PK_PayScale Primary Key Clustered (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salray Detail] Add [SurchargeApplicable] [int] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Drop Table [Employee Surcharge Details]"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' The renewal fields are kept as text, not as date types.
        DBUpdatestring = "Alter Table [LicenseDetails] Add [RenewalDue] [nvarchar] (10) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [LicenseDetails] Add [RenewalFirstCheckDate] [nvarchar] (20) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' Deduction values of 24 and above move up by one, so 24 becomes 25 and 30 becomes 31, and
        ' 24 is left free. There is no check here; the step runs once, from the 9.8.0 case of the patch run.
        DBUpdatestring = "Update Deduction Set Deduction=Deduction+1 Where Deduction >=24"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

        ' One batch of three statements separated by line breaks. It clears every version row and
        ' then inserts two rows, each with version 10.0.0 and parts 10 and 0. Because errors are
        ' swallowed, these rows are written whatever happened in the earlier steps.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring += vbCrLf + "Insert Into [DatabaseVersion] Values ('10.0.0',10,0,'TaxPro EnterPrize')"
        DBUpdatestring += vbCrLf + "Insert Into [DatabaseVersion] Values ('10.0.0',10,0,'TaxPro Payroll')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms) : DBUpdateCommand.CommandTimeout = 0 : DBUpdateCommand.ExecuteNonQuery()

    End Sub
#End Region

End Module
