' Upgrades a SQL Server schema step by step. Each Sub sends DDL and data statements through the
' cnTpForms connection and ends by replacing the single row in [DatabaseVersion]. Every procedure
' uses On Error Resume Next, so a statement that fails, for example because a table or column
' already exists, is passed over and the rest still run, which lets the routines be rerun. Where a
' backfill must happen only once, the code first queries INFORMATION_SCHEMA or
' sys.identity_columns and acts only when that query returns nothing.
' UpdateDatabaseVersionFrom900To910 must run before UpdateDatabaseVersionFrom910To920, which
' alters the [ManualAttendanceCodes] table created by the first.
Imports System.Data.SqlClient
Partial Module DBPatches
    ''' <summary>
    ''' Brings the schema to 9.1.0 by adding overtime, slab, TDS and PF columns and creating the
    ''' trial and attendance-code tables. It then rewrites the version row.
    ''' </summary>
    Sub UpdateDatabaseVersionFrom900To910()
        ' Any failing statement, such as adding a column that is already present, is skipped and
        ' the next statement still runs, so calling this Sub twice does no harm to the schema.
        On Error Resume Next
        'Company Level Tables
      
        DBUpdatestring = "Alter Table [Deductor Option For Overtime] Add [AlwaysGiveFixedAllowance] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        ' A timeout of 0 lets the command wait without limit, so ALTERs on large tables are not
        ' cut off after the 30-second SqlCommand default.
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Allowance Slabs] Add [MaxSlabCount] [smallint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' UpdateDatabaseVersionFrom910To920 issues the same CREATE again, and there the existing
        ' table makes it fail and it is skipped.
        DBUpdatestring = "Create Table [EnterPrize Trial Version Details] ([InstallationDate] [nvarchar] (50) Null, [TrialDays] [smallint] Null,[TrialFlag] [bit] Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' TAX, Surcharge and EC are also part of the wider ALTER at the start of
        ' UpdateDatabaseVersionFrom910To920, so whichever Sub runs first adds them.
        DBUpdatestring = "Alter Table [Employee TDS Computation Details] Add [TAX] [float] Null,[Surcharge] [float] Null,[EC] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' [ManualAttendanceCodes] gets DayOff, WeekDayOff1 and WeekDayOff2 later, in
        ' UpdateDatabaseVersionFrom910To920, which only works once this table exists.
        DBUpdatestring = "Create Table [ManualAttendanceCodes] ([DeductorAssesseeNo] [bigint] Null,[AttendanceParameter] [nvarchar] (25) Null,[AttCode] [nvarchar] (5) Null,[AttColor] [nvarchar] (25) Null,[AttCodeID] [smallint] Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        Dim result5 As Object
        ' The query returns a row only when PFApplicableDate already exists. ExecuteScalar then
        ' gives the column name, and it gives Nothing when no row matches.
        DBUpdatestring = "Select Column_name 'Column Name',Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='Employee PFVPF Details' And Column_name='PFApplicableDate'"
        sqlCmdTPForms = New SqlCommand(DBUpdatestring, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        result5 = sqlCmdTPForms.ExecuteScalar
        ' Guarding the add-and-backfill pair means the copy below runs only in the call that
        ' creates the column, so a rerun cannot overwrite dates edited since.
        If result5 Is Nothing Then
            DBUpdatestring = "Alter Table [Employee PFVPF Details] Add [PFApplicableDate] [nchar] (10) Null"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()

            ' Seeds the new column on existing rows from PFRegistrationDate, so older records get
            ' an applicable date equal to their registration date.
            DBUpdatestring = "Update [Employee PFVPF Details] Set PFApplicableDate=[Employee PFVPF Details].PFRegistrationDate From [Employee PFVPF Details]"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If

        ' Clearing the table before the insert keeps [DatabaseVersion] at exactly one row.
        DBUpdatestring = "Delete From [DatabaseVersion]"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Insert Into [DatabaseVersion] (Version,Major,Minor) Values ('9.1.0',9,1)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Adds TDS, loan, branch and permission structures, rebuilds two ID columns as identities and
    ''' drops a set of tables. It also moves the licensed product name on from the 2008-2009 year,
    ''' then writes version 9.1.6 with Major 9 and Minor 1.
    ''' </summary>
    Sub UpdateDatabaseVersionFrom910To920()
        On Error Resume Next
        'Company Level Tables
        DBUpdatestring = "Alter Table [Employee TDS Computation Details] Add [GrossSalary] [float] Null,[ExempUs10] [float] Null,[DedUs80] [float] Null, [OtherDeduction] [float] Null,[Dedus16iii] [float] Null,[ReliefUs89] [float] Null,[LossFromHPandOtherIncome] [float] Null,[Valueofperquisites] [float] Null, [ProfitinLieu] [float] Null,[EntAll] [float] Null,[TAX] [float] Null,[Surcharge] [float] Null,[EC] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Select ProductName From [LicenseDetails]"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        Dim strProductName As String
        ' IIf evaluates both branches, so the query runs twice. A DBNull result becomes an empty
        ' string before it is passed to DecryptString.
        strProductName = IIf(IsDBNull(DBUpdateCommand.ExecuteScalar), "", DBUpdateCommand.ExecuteScalar)
        strProductName = DecryptString(strProductName)
        Dim strarray As Object
        ' Splitting "TaxPro Enterprize LAN (F.Y. 2008-2009) - X" on "- " gives "TaxPro Enterprize
        ' LAN (F.Y. 2008-2009) " and "X". The first piece keeps the trailing space before the
        ' dash.
        strarray = Split(strProductName, "- ")
        If strarray.length > 0 Then


            ' For the first piece above, Right(…, 11) is "2008-2009) " and Left(…, 9) of that is
            ' "2008-2009", so only names ending in that year with ") " pass.
            If Left(Right(strarray(0), 11), 9) = "2008-2009" Then
                ' The Case labels include the trailing space left by the split, while the
                ' replacements leave it out, so a matched name is rebuilt without a doubled space.
                Select Case strarray(0)
                    Case "TaxPro Enterprize LAN (F.Y. 2008-2009) "
                        strarray(0) = "TaxPro Enterprize LAN (F.Y. 2009-2010)"
                    Case "TaxPro Enterprize Premium LAN (F.Y. 2008-2009) "
                        strarray(0) = "TaxPro Enterprize Premium LAN (F.Y. 2009-2010)"
                    Case "TaxPro Enterprize WAN (F.Y. 2008-2009) "
                        strarray(0) = "TaxPro Enterprize WAN (F.Y. 2009-2010)"
                    Case "TaxPro Enterprize Premium WAN (F.Y. 2008-2009) "
                        strarray(0) = "TaxPro Enterprize Premium WAN (F.Y. 2009-2010)"
                End Select
                ' Only the first two pieces of the split are rejoined. Any text after a second "-
                ' " is not carried into the new value.
                strProductName = strarray(0) + " - " + strarray(1)
                DBUpdatestring = "Update LicenseDetails Set ProductName=@ProductName"
                DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
                ' The rebuilt name goes back through EncryptString as a parameter, mirroring the
                ' DecryptString call on read. The UPDATE has no WHERE clause, so every row in
                ' LicenseDetails gets it.
                DBUpdateCommand.Parameters.AddWithValue("@ProductName", EncryptString(strProductName))
                DBUpdateCommand.CommandTimeout = 0
                DBUpdateCommand.ExecuteNonQuery()
            End If
        End If
        DBUpdatestring = "Create Table [Enterprize Feature Management] ([FeatureID] [nchar] (10) Null,[FeatureDescription] [nvarchar] (MAX) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'Company Level Tables
        DBUpdatestring = "Alter Table [Manual Daily Attendance] Add [LeaveCode] [nvarchar] (50) Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Create Table [EnterPrize Trial Version Details] ([InstallationDate] [nvarchar] (50) Null,[TrialDays] [smallint] Null,[TrialFlag] [bit] Null )"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Loan Basic Details] Add [LoanAmount] [float] Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Loan Intstallment details] Add [RowID] [bigint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Loan Intstallment details] Alter Column [LoanID] [nvarchar] (150) Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'Database Level Tables
        DBUpdatestring = "Alter Table [DeducteeInfo] Add [Branch] [nvarchar] (100) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [PurchaserInfo] Add [Branch] [nvarchar] (100) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "ALter Table [Other Client Details] Add [Branch] [nvarchar] (100) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()



        ' Removes the four return columns in one statement. On a rerun they no longer exist, and
        ' the resulting error is skipped.
        DBUpdatestring = "Alter Table [Other Client Details] Drop COlumn [RevisedReturnDate],[ReturnAckNo],[RevisedReturnAckNo],[RevisedStatus]"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Returns a row only if EventID in [Company Event Details] is already an identity column.
        ' Nothing means it is not yet one, or that the table is missing.
        DBUpdatestring = "Select name as colName from sys.Identity_columns Where name='EventID' And Object_id=(select Object_Id From sys.tables where name='Company Event Details')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        If DBUpdateCommand.ExecuteScalar Is Nothing Then
            DBUpdatestring = "Alter Table [Company Event Details] Drop Column [EventID]"
            ' The drop and the re-add travel as one two-line batch. SQL Server generates fresh
            ' identity values from 1 for existing rows, so old EventID values are not kept.
            DBUpdatestring = DBUpdatestring + vbCrLf + "Alter Table [Company Event Details] Add [EventID] [bigint] Not Null Identity(1,1)"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If
        DBUpdatestring = "Select name as colName from sys.Identity_columns Where name='ThoughtsID' And Object_id=(select Object_Id From sys.tables where name='Thoughts Collection')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' The same identity check and rebuild is applied to ThoughtsID in [Thoughts Collection].
        If DBUpdateCommand.ExecuteScalar Is Nothing Then
            DBUpdatestring = "Alter Table [Thoughts Collection] Drop Column [ThoughtsID] "
            DBUpdatestring = DBUpdatestring + vbCrLf + "Alter Table [Thoughts Collection] Add [ThoughtsID] [bigint] Not Null Identity(1,1)"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If
        DBUpdatestring = "Create Table [EnterPrize Securables Details]([Securables] [bigint] Null ,[ReadWrite] [bit] Null,[ReadOnly] [bit] Null,[AccessLevel] [nvarchar] (50) Null)"
        ' [User Permissions] is created again further down, in this Sub and in
        ' UpdateDatabseFrom916to917. Those repeats fail once the table exists and are skipped.
        DBUpdatestring = DBUpdatestring + vbCrLf + "Create Table [User Permissions] ([DeductorAssesseeNo] [bigint] Null,[AccessLevel] [nvarchar] (50) Null,[UserID] [nvarchar] (50) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'Database Level Tables
        DBUpdatestring = "Drop Table [Deductor PF Status]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Deductor Return Status Info]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Deductorwise Employee Payment Details]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Default Level And Permissions Settings]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Default Module Access permissions]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Employee Commission Details]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Employee Loan Details]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Employee Monthly Payment Details]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Employee Monthly Salary Details]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Employee PT Details]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Emplyee Yearly PFWages Details]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [EnterPrize Assessee Locking]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Monthly Overtime Details] "
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Monthly Payslip Status]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Monthly PF Information]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [Pay Scale Range]"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Drop Table [User Levels And Module Permissions Details]"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'Company Level Table
        Dim result5 As Object
        ' Same existence test as for PFApplicableDate, here for PTApplicable in [Deductor Salary
        ' Structure].
        DBUpdatestring = "Select Column_name 'Column Name',Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='Deductor Salary Structure' And Column_name='PTApplicable'"
        sqlCmdTPForms = New SqlCommand(DBUpdatestring, cnTpForms)
        ' No CommandTimeout is set on this command or on the two inside the If, so they use the
        ' SqlCommand default of 30 seconds.
        result5 = sqlCmdTPForms.ExecuteScalar
        If result5 Is Nothing Then
            DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [PTApplicable] [bit] Null"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.ExecuteNonQuery()

            ' Marks every existing salary structure as PT-applicable, but only in the call that
            ' adds the column.
            DBUpdatestring = "Update [Deductor Salary Structure] Set PTApplicable=1"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.ExecuteNonQuery()
        End If


        ' The ALTER at the top of this Sub lists TAX, Surcharge and EC. If any of those already
        ' exist and the statement is rejected, this helper's list leaves those three out and can
        ' still add the other ten columns.
        UpdateEmployeeTDSComputationDetails()

        'Company Level Tables
        DBUpdatestring = "Alter Table [Deductor Salray Detail] Add [FormulaChangedFlag] [nvarchar] (Max) Null"
        ' [Deductor Salray Detail] is used exactly as spelled, so it must match the table's actual
        ' name.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' This batch repeats statements that appear elsewhere. Whichever run comes second fails on
        ' the existing objects and is skipped.
        DBUpdatestring = "Create Table [User Permissions] ([DeductorAssesseeNo] [bigint] Null,[AccessLevel] [nvarchar] (50) Null,[UserID] [nvarchar] (50) Null)"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Alter Table [AnnualReturn2BasicInfo] Add [EmployeeID] [bigint] Null"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Alter Table [Annual Return Contribution Info] Add [EmployeeID] [bigint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Salary Structure Transaction Log] ([DeductorAssesseeNo] [bigint] Null,[FY] [nchar] (10) Null,[TransactionDate] [smalldatetime] Null, [UserName] [nvarchar] (50) Null,[SalaryHead] [nvarchar] (100) Null,[SalaryFlag] [int] Null,[PFApplicable] [Bit] Null,[PTApplicable] [bit] Null, [Exempted] [bit] Null,[DeductionHead] [nvarchar] (100) Null,[DeductionFlag] [int] Null,[strDescription] [nvarchar] (Max) Null,[strDescription1] [nvarchar] (Max) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [MessageDisplayStatus] ([DeductorAssesseeNo] [bigint] Null,[MessageType] [bigint] Null,[DisplayFlag] [bit] Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Depends on [ManualAttendanceCodes] from UpdateDatabaseVersionFrom900To910. If that table
        ' is absent, this ALTER fails and is skipped.
        DBUpdatestring = "Alter Table [ManualAttendanceCodes] Add [DayOff] [smallint] Null,[WeekDayOff1] [nvarchar] (10) Null,[WeekDayOff2] [nvarchar] (10) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Delete From [DatabaseVersion]"
        ' The INSERT has no column list, so the values go into the table's columns in order,
        ' matching Version, Major and Minor as named in UpdateDatabaseVersionFrom900To910.
        DBUpdatestring = DBUpdatestring + vbCrLf + "Insert Into [DatabaseVersion] Values ('9.1.6',9,1)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Adds ten TDS computation columns to [Employee TDS Computation Details], the same set as the
    ''' opening ALTER of UpdateDatabaseVersionFrom910To920 minus TAX, Surcharge and EC. It is only
    ''' called from UpdateDatabaseVersionFrom910To920.
    ''' </summary>
    Sub UpdateEmployeeTDSComputationDetails()
        On Error Resume Next
        DBUpdatestring = "Alter Table [Employee TDS Computation Details] Add [GrossSalary] [float] Null, [ExempUs10] [float] Null, [DedUs80] [float] Null, [OtherDeduction] [float] Null, [Dedus16iii] [float] Null, [ReliefUs89] [float] Null, [LossFromHPandOtherIncome] [float] Null, [Valueofperquisites] [float] Null, [ProfitinLieu] [float] Null, [EntAll] [float] Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Creates the employee code generation tables and adds EmployeeID to three return tables. It
    ''' then records version 9.2.0 with Major 9 and Minor 2.
    ''' </summary>
    Sub UpdateDatabseFrom916to917()
        On Error Resume Next
        DBUpdatestring = "Create Table [Employee Code Generation Type] ([CodeGenerationType] [smallint] Null)"
        ' The code generation settings are split into a common table and per-DeductorAssesseeNo
        ' tables, each with a SrNo column. No rows are written here.
        DBUpdatestring = DBUpdatestring + vbCrLf + "Create Table [Common Employee Code Generation Settings] ([StartingEmployeeCode] [bigint] Null, [NoOfDigitsInCode] [bigint] Null,[ResetFlag] [bit] Null,[IdField] [nvarchar] (50) Null,[IncludeField] [bit] Null,[SrNo] [int] Null)"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Create Table [Organisation Wise Code Generation Settings] ([DeductorAssesseeNo] [bigint] Null,[NoOfdigitInCode] [bigint] Null, [ResetCodition] [smallint] Null,[IDField] [nvarchar] (50) Null,[IncludeField] [bit] Null,[SrNo] [int] Null)"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Create Table [Organisation Wise Code Reset Criteria] ([DeductorAssesseeNo] [bigint] Null,[ResetType] [nvarchar] (50) Null, [StartFrom] [bigint] Null,[MaxRange] [bigint] Null,[SrNo] [int] Null)"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Alter Table [Form 6A member Details] Add [EmployeeID] [bigint] Null"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Alter Table [AnnualReturn2BasicInfo] Add [EmployeeID] [bigint] Null"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Alter Table [Annual Return Contribution Info] Add [EmployeeID] [bigint] Null"
        ' The seven statements run as one batch, so a failure in one of them is passed over
        ' together with the whole ExecuteNonQuery call.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Repeats the [User Permissions] create and two of the EmployeeID adds as a separate
        ' batch. Where the objects already exist, these fail and are skipped.
        DBUpdatestring = "Create Table [User Permissions] ([DeductorAssesseeNo] [bigint] Null,[AccessLevel] [nvarchar] (50) Null,[UserID] [nvarchar] (50) Null)"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Alter Table [AnnualReturn2BasicInfo] Add [EmployeeID] [bigint] Null"
        DBUpdatestring = DBUpdatestring + vbCrLf + "Alter Table [Annual Return Contribution Info] Add [EmployeeID] [bigint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Delete From [DatabaseVersion]"
        ' Replaces the single version row the same way as the other upgrade Subs do.
        DBUpdatestring = DBUpdatestring + vbCrLf + "Insert Into [DatabaseVersion] Values  ('9.2.0',9,2)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub
End Module
