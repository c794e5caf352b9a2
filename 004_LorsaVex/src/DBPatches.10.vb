' Brings a SQL Server database schema forward by running a fixed sequence of DDL and data
' statements, then records version 9.7.0 in [DatabaseVersion]. Every step reuses the module-level
' DBUpdatestring and DBUpdateCommand on the cnTpForms connection, so the steps run strictly one
' after another in file order. Most steps are plain CREATE TABLE or ALTER TABLE ADD statements.
' When one fails, for example because the table or column already exists, On Error Resume Next
' skips it, so the sub can run again on a partly updated database. A few steps first query
' INFORMATION_SCHEMA or existing rows so that default values are written only once. One step adds
' a column for each paid-leave name it finds in the data.
Imports System.Data.SqlClient
Partial Module DBPatches
    ''' <summary>
    ''' Expects cnTpForms to be open already. SqlCommand.ExecuteNonQuery needs an open connection,
    ''' and under On Error Resume Next a closed one makes every step fail without notice instead of
    ''' raising an error to the caller.
    ''' </summary>
    Public Sub UpdateDatabaseFrom960()
        ' Any runtime error, whether it comes from SQL Server or ADO.NET, moves execution to the
        ' next statement instead of leaving the sub. A failed step never stops later ones and no
        ' error reaches the caller. The blind CREATE and ALTER steps below rely on this to act as
        ' "add if missing".
        On Error Resume Next
        DBUpdatestring = "Create Table [Organisation Grade Pay Details] " & _
               "([DeductorAssesseeNo] [bigint] Null," & _
                 "[GradeName] [nvarchar] (50) Null," & _
                 "[GradePay] [float] Null," & _
                 "[Remark] [nvarchar] (Max) Null)"
        ' A new SqlCommand is built for each step on the same connection, and only DBUpdatestring
        ' changes between steps. The string must therefore be assigned before each construction.
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        ' A timeout of 0 means no limit, so a long ALTER on a large table waits as long as the
        ' server needs instead of the default 30 seconds.
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' Adds the effective-date column apart from the CREATE above. A database that already had
        ' the table still gets the column, and on a fresh database both steps succeed.
        DBUpdatestring = "Alter Table [Organisation Grade Pay Details] Add " & _
        " [GradePayEffectFrom] [Datetime] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' Both columns go in one ALTER, so they stand or fall together. If either already exists,
        ' the whole statement fails and neither is added.
        DBUpdatestring = "Alter Table [DeductorInfo] Add " & _
        "[CompleteServiceForIncrement] [int] Null," & _
        "[IncrementPercent] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' The same all-or-nothing rule applies to these four columns: one existing column makes
        ' the statement skip all four.
        DBUpdatestring = "Alter Table [Allowance Slabs] Add " & _
        "[AlternateCodnBoleanOperator] [nvarchar] (10) Null," & _
        "[AlternateFormula] [nvarchar] (100) Null," & _
        "[AlternateCompareOperator] [nvarchar] (5) Null," & _
        "[OtherCompareValue] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Deductor Salray Detail] Add " & _
        "[PayGrade] [nvarchar] (50) Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Kept as an ALTER separate from PayGrade above, so each column is added or skipped on its
        ' own.
        DBUpdatestring = "ALter Table [Deductor Salray Detail] Add " & _
        "[HRAApplicable] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add " & _
        "[PaidLayOff] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Deductor Option Details] Add " & _
        "[AlwaysConsiderOvertimeInDays] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add " & _
       "[UseSingleColumnForOtherSpecifiedItems] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [HRWorkForce] Add " & _
        "[AfterRecruitmentDepricite] [bigint] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [HRAdvertiesment] Add " & _
        "[FileDestination] [nvarchar] (50) Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [HRAdvertiesment] Add " & _
        "[ScanCopyName] [nvarchar] (50) Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [HRInterviewApperanceInfo] Add " & _
        "[Address1] [nvarchar] (50) Null," & _
        "[Address2] [nvarchar] (50) Null," & _
        "[Address3] [nvarchar] (50) Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' The last varbinary column has no NULL keyword, so it takes the session's default
        ' nullability.
        DBUpdatestring = "Create Table [EnterPrize Theme Collection] " & _
        "([ThemeName] [nvarchar] (50) Null," & _
         "[TopPanelBackground] [varbinary] (MAX) Null," & _
         "[FormBackground] [varbinary] (MAX) Null," & _
         " [ButtonDefaultBackground] [varbinary] (MAX) NUll," & _
         "[ButtonMouseHoverBackground] [varbinary] (MAX))"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Attendance File Setting]" & _
        " Add [IsSeparateInOutColumn] [bit] Null," & _
         "[InTimeCol] [nvarchar] (1) Null," & _
         "[OutTimeCol] [nvarchar] (1) Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' Unlike the blind ALTERs, this step checks INFORMATION_SCHEMA first because it also
        ' backfills rows. ExecuteScalar returns Nothing when the query finds no row, so the ALTER
        ' and UPDATE run only while AllType is absent. Values set later are not overwritten on a
        ' second run.
        DBUpdatestring = "Select Column_Name From Information_Schema.Columns Where Table_Name='Deductor Salary Structure' And Column_Name='AllType'"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        If DBUpdateCommand.ExecuteScalar Is Nothing Then
            DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [AllType] [nvarchar] (10) Null,[DedType] [nvarchar] (10) Null,[ComputeLeaveEncashmentOn] [bit] Null"
            DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()

            ' Every existing row gets AllType and DedType 'Monthly' and ComputeLeaveEncashmentOn
            ' 0. The UPDATE is a separate batch after the ALTER because SQL Server compiles a
            ' whole batch first and would reject column names it does not yet know.
            DBUpdatestring = "Update [Deductor Salary Structure] Set AllType='Monthly',DedType='Monthly',ComputeLeaveEncashmentOn=0"
            DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [AlwaysCalculateFixedDaysSalary] [bit] Null,[FixedSalaryDays] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Two ALTER COLUMN statements are sent as one batch, joined by CR LF. They widen AllType
        ' and DedType from the 10 characters given when they were added to 25, keeping the
        ' 7-character 'Monthly' values. The step runs whether or not the block above just added
        ' the columns.
        DBUpdatestring = "Alter Table [Deductor Salary Structure] Alter Column [AllType] [nvarchar] (25) Null" & Chr(13) & Chr(10) & _
        "Alter Table [Deductor Salary Structure] Alter Column [DedType] [nvarchar] (25) Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Organisation Leave Structure] Add [EncashFlag] [bit] NUll"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Monthly Salary Details] Add [EncashedLeave] [float] Null,[LeaveEncashment] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [EncashFlag] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' dsTMP receives the distinct paid-leave names below. The adapter created here is replaced
        ' by the one built for that query.
        Dim dsTMP As New DataSet, sdaTMP As New SqlDataAdapter

        ' NULL and empty PaidLeave values are filtered out, so every name that reaches the loop is
        ' non-empty and yields a column name longer than the bare prefix.
        DBUpdatestring = "Select Distinct PaidLeave From [Organisation Leave Structure] Where PaidLeave Is Not Null And PaidLeave <>'' "
        sdaTMP = New SqlDataAdapter(DBUpdatestring, cnTpForms)
        sdaTMP.Fill(dsTMP, "Leaves")
        DBUpdatestring = ""
        ' Loops over the 'Leaves' table just filled, which is the DataSet's only table. With no
        ' leave names the loop runs zero times.
        For i As Integer = 0 To dsTMP.Tables(0).Rows.Count - 1
            ' Each leave name gives a float column named Encash plus the name, so a leave 'CL'
            ' yields [EncashCL]. Any ']' is doubled so it stays inside the bracketed identifier:
            ' 'A]B' becomes [EncashA]]B], which SQL Server reads as EncashA]B. Columns already
            ' present fail and are skipped, so a rerun adds columns only for newly found names.
            DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [Encash" & Replace(dsTMP.Tables(0).Rows(i).Item(0).ToString(), "]", "]]") & "] [float] Null"
            DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        Next

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [AlwaysComputePfOnDaysInaMonth] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [PayslipSetting] Add [ShowLeaveDetails] [bit] Null,[ShowSignature] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' ExecuteScalar returns only the first column of the first row. If that value is DBNull,
        ' as it is right after the column was added, both flags are set to 1 on every row. If the
        ' table has no rows, ExecuteScalar returns Nothing, IsDBNull is False, and nothing is
        ' updated.
        DBUpdatestring = "Select ShowLeaveDetails From PayslipSetting "
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        If IsDBNull(DBUpdateCommand.ExecuteScalar) Then
            DBUpdatestring = "Update PayslipSetting Set ShowLeaveDetails=1 ,ShowSignature=1"
            DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [ExcludeWeedayOffAttendance] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Wef is smalldatetime, which stores dates only to the minute and only within 1900 to
        ' 2079.
        DBUpdatestring = "Create Table [DARates] ([DeductorAssesseeNo] [bigint] Null,[Rate] [float] Null ,[Wef] [smalldatetime] Null)"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' If the table is already gone, the DROP fails and is skipped, so this step can repeat on
        ' every run.
        DBUpdatestring = "Drop Table [TDSLinkingWithENTP]"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Salary TDS Transaction Details] Add [TDSMonth] [nvarchar] (10) Null,[MonthlyNetSalary] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Arrears Details] Add [ArrearsFromMonth] [nvarchar] (10) Null,[ArrearsFromFY] [nvarchar] (10) Null,[ArrearsToMonth] [nvarchar] (10) Null, [ArrearsToFY] [nvarchar] (10) Null,[TotalArrearsMonth] [int] Null,[ArrearsForDays] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Added by its own ALTER rather than in the group above, so it still appears on a database
        ' that already had that group.
        DBUpdatestring = "Alter Table [Employee Arrears Details] Add [ArrearPF] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Arrears Details] Add [ArrearsPfWages] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Uses the same check-then-backfill pattern as AllType. ComputeESICON is set to 1 on all
        ' existing rows only when the column did not exist before this run.
        DBUpdatestring = "Select Column_name As ColName from INFORMATION_SCHEMA.COLUMNS Where table_name='Deductor Salary Structure' And Column_name='ComputeESICON'"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        If DBUpdateCommand.ExecuteScalar Is Nothing Then
            DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [ComputeESICON] [bit] Null"
            DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
            DBUpdatestring = "Update [Deductor Salary Structure] Set ComputeESICON=1"
            DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If


        DBUpdatestring = "Alter Table [SalPerk] Add [OtherPerk2] [bit] Null,[ContributionPerkAmt] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [SweatEquityShares] ([AssesseeNo] [bigint] Null,[AY] [nvarchar] (10) Null,[ShareDesc] [nvarchar] (50) Null,[NoOfShares] [int] Null,[FairMarketValue] [float] Null, [AmtRecovered] [float] Null,[PerkValue] [float] Null,[TotalPerkValue] [float] Null)"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' DeductionAmt is int, so amounts here are whole numbers, unlike the float amount columns
        ' elsewhere.
        DBUpdatestring = "Create Table [Deduction10A_10AA_10B_10BA] ([AssesseeNo] [bigint] Null,[AY] [nvarchar] (10) Null,[DeductionSection] [nvarchar] (50) Null,[UnitsLocation] [int] Null,[DeductionAmt] [int] Null)"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Business Other Details] Add [TrustIncome] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Unlike ADD, this ALTER COLUMN succeeds again on every run while the column exists,
        ' because restating the same type and size is accepted.
        DBUpdatestring = "Alter Table [ITCustomisedItems] Alter Column [Item] [nvarchar] (100) Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [CTCApplicable] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The same two employer-contribution columns are added to both tables in separate
        ' statements, so whether one table gets them does not depend on the other.
        DBUpdatestring = "Alter Table [Deductor Salray Detail] Add [EmployerESICCon] [float] Null,[EmployerPFCon] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Monthly Salary Details] Add [EmployerESICCon] [float] Null,[EmployerPFCon] [float] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' PaidLeaveID is an IDENTITY starting at 1 and rising by 1, so the server assigns it on
        ' insert. The EmployeeWiseLeaveStructure table created next stores a column of the same
        ' name as a plain bigint, with no key declared between the two.
        DBUpdatestring = "CREATE TABLE [dbo].[OrgEmpleaveMaster](" & _
                        " [DeductorAssesseeNo] [bigint] NULL," & _
                        " [PaidLeaveID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                        " [PaidLeave] [nvarchar](50) NULL," & _
                        " [Remark] [nvarchar](max) NULL " & _
                        " ) ON [PRIMARY] "
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [EmployeeWiseLeaveStructure] " & _
        "([DeductorAssesseeNo] [bigint] Null," & _
        "[EmployeeID] [bigint] Null," & _
        "[PaidLeaveID] [bigint] Null," & _
        "[StructureEffectiveFY] [nvarchar] (10) Null," & _
        "[CarryForward] [bit] Null," & _
        "[EncashFlag] [bit] Null," & _
        "[MonthlyAllowedLeaves] [float] Null," & _
        "[AnnuallyAllowedLeaves] [float] Null," & _
        "[LeavesInContinuation] [float] Null," & _
        "[BalanceLeaves] [float] Null)"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Remark is added by a separate ALTER, so it also reaches an EmployeeWiseLeaveStructure
        ' table that existed before this run.
        DBUpdatestring = "Alter Table EmployeeWiseLeaveStructure Add " & _
    "[Remark] [nvarchar] (Max) Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Each Deductor Option Details flag gets its own ALTER, so a flag that already exists does
        ' not block the others.
        DBUpdatestring = "Alter Table [Deductor Option Details] " & _
                "Add [UseEmployeeWiseLeaveStructure] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] " & _
                "Add [UseMultipleInstanceAttRegister] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] " & _
              "Add [ExcludeBreakTimeFromDailyAttendance] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [EmployeeWiseWeeklyOff] " & _
        "([DeductorAssesseeNo] [bigint] Null," & _
        "[EmployeeID] [bigint] Null, " & _
        "[WeeklyOffType] [bit] Null," & _
        "[WeeklyOff] [nvarchar] (15) Null," & _
        "[WeeklyOffInstance] [nvarchar] (35) Null," & _
        "[Remark] [nvarchar] (Max) Null, " & _
        "[WeeklyDate] [datetime] Null," & _
        "[WEF] [Datetime] Null )"

        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' No key or index is declared, so nothing at table level stops two rows with the same
        ' DeductorAssesseeNo, FY, EmployeeID and TDSMonth. FY is nchar(10), so shorter values come
        ' back padded with trailing spaces.
        DBUpdatestring = "CREATE TABLE [dbo].[AirMailSalaryDetails](" & _
                        "[DeductorAssesseeNo] [bigint] NULL, " & _
                        "[FY] [nchar](10) NULL,[EmployeeID] [bigint] NULL, " & _
                        "[TDSMonth] [nvarchar](10) NULL, " & _
                        "[TDSMonthNo] [smallint] NULL, " & _
                        "[RateOfPay] [float] NULL, " & _
                        "[AllTotal] [float] NULL, " & _
                        "[DedTotal] [float] NULL, " & _
                        "[GPF] [float] NULL, " & _
                        "[PT] [float] NULL, " & _
                        "[TDS] [float] NULL, " & _
                        "[GIS] [float] NULL, " & _
                        "[PLI] [float] NULL, " & _
                        "[AOR] [float] NULL, " & _
                        "[HBA] [float] NULL, " & _
                        "[LIC] [float] NULL, " & _
                        "[HBAInt] [float] NULL, " & _
                        "[PensionCont] [float] NULL, " & _
                        "[Basic] [float] NULL, " & _
                        "[DA] [float] NULL, " & _
                        "[HRA] [float] NULL, " & _
                        "[TPA] [float] NULL, " & _
                        "[FPA] [float] NULL," & _
                        "[SPL] [float] NULL," & _
                        "[WA] [float] NULL," & _
                        "[Tpaadm] [float] NULL," & _
                        "[ProvisionalGross] [float] NULL," & _
                        "[Gross] [float] NULL, " & _
                        "[Supp] [float] NULL," & _
                        "[Arr2] [float] NULL," & _
                        "[Arr1] [float] NULL," & _
                        "[bonus] [float] NULL," & _
                        "[OTA] [float] NULL," & _
                        "[Daa] [float] NULL," & _
                        "[Savings] [float] NULL," & _
                        "[Ded80CC] [float] NULL," & _
                        "[Mediclaim] [float] NULL, " & _
                        "[OtherAll] [float] NULL," & _
                        "[OtherDed] [float] NULL," & _
                        "[TotalTDSDeducted] [float] NULL," & _
                        "[OtherHBA] [float] NULL," & _
                        "[OtherHBAInt] [float] NULL," & _
                        "[ProvisionalSaving] [float] NULL," & _
                        "[TaxableIncome] [float] NULL," & _
                        "[IncomeTax] [float] NULL, " & _
                        "[TAXDeducted] [float] NULL," & _
                        "[TDSforMonth] [float] NULL," & _
                        "[SCforMonth] [float] NULL," & _
                        "[ECforMonth] [float] NULL," & _
                        "[TotalTAXforMonth] [float] NULL)"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The four leave columns are ntext, which has no fixed length limit but cannot be compared
        ' with = or used in ORDER BY.
        DBUpdatestring = "Alter Table [Report Monthly Basic Details] " & _
        "Add [LeaveName] [ntext] Null," & _
        "[LeaveAvailable] [ntext] Null," & _
        "[LeaveUtilised] [Ntext] Null," & _
        "[LeaveBalance] [ntext] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] " & _
       "Add [ShowLeaveSummaryInPayslip] [bit] Null"
        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Runs last as one batch: the DELETE empties [DatabaseVersion], then two rows are
        ' inserted. Both have version text '9.7.0', major 9 and minor 7, and differ only in the
        ' product label. The INSERTs give values by position, so they depend on the table having
        ' exactly these four columns in this order. Under On Error Resume Next this step runs no
        ' matter how the steps above went.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring += vbCrLf & _
        "Insert Into [DatabaseVersion] Values ('9.7.0',9,7,'TaxPro EnterPrize')"
        DBUpdatestring += vbCrLf & _
        "Insert Into [DatabaseVersion] Values ('9.7.0',9,7,'TaxPro Payroll')"

        DBUpdateCommand = New System.Data.SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub


End Module
