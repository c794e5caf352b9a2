' Brings the database schema forward one step by running a fixed sequence of SQL statements on
' cnTpForms, reusing DBUpdatestring and DBUpdateCommand for each step. The statements add an
' identity key, an attendance register table, new columns and a widened column. They also rewrite
' matching licence product names, then replace the stored version row. Because of On Error Resume
' Next, a statement that fails is skipped and the rest still run. The version row is therefore
' always written last, even if earlier steps failed. cnTpForms must already be open, since
' ExecuteNonQuery needs an open connection.
Partial Module DBPatches


    Public Sub UpdateDatabaseFrom105()
        ' Errors do not stop the patch: execution resumes at the next statement. A step that
        ' fails, such as adding a column that already exists, is silently skipped.
        On Error Resume Next


        ' Existing rows receive sequential AutoNo values starting at 1, and the new column becomes
        ' the clustered primary key.
        DBUpdatestring = "Alter table [Annual Return Contribution Info] Add [AutoNo] [int]  Not Null IDENTITY(1,1) CONSTRAINT [PK_AnnualReturnContributionInfo_SrNo] PRIMARY KEY CLUSTERED "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        ' A CommandTimeout of 0 removes the time limit, so slow schema changes on large tables are
        ' not cut off.
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The table has one text column per day of the month plus month, FY and Total columns.
        ' SrNo is an identity column that serves as its clustered primary key.
        DBUpdatestring = "CREATE TABLE [dbo].[EmpAtttendenceRegister]([DeductorAssesseeNo] [bigint] NULL,[EmployeeID] [bigint] NULL,[Code] [nvarchar](50) NULL,[EmpName] [nvarchar](50) NULL,[Details] [nvarchar](50) NULL," & _
                         "[Day1] [nvarchar](50) NULL,[Day2] [nvarchar](50) NULL,[Day3] [nvarchar](50) NULL,[Day4] [nvarchar](50) NULL,	[Day5] [nvarchar](50) NULL,	[Day6] [nvarchar](50) NULL,	[Day7] [nvarchar](50) NULL,	[Day8] [nvarchar](50) NULL,	[Day9] [nvarchar](50) NULL,	[Day10] [nvarchar](50) NULL,	" & _
                         "[Day11] [nvarchar](50) NULL,	[Day12] [nvarchar](50) NULL,	[Day13] [nvarchar](50) NULL,	[Day14] [nvarchar](50) NULL,	[Day15] [nvarchar](50) NULL,	[Day16] [nvarchar](50) NULL,	[Day17] [nvarchar](50) NULL,	[Day18] [nvarchar](50) NULL,	[Day19] [nvarchar](50) NULL,	[Day20] [nvarchar](50) NULL,	" & _
                         "[Day21] [nvarchar](50) NULL,	[Day22] [nvarchar](50) NULL,	[Day23] [nvarchar](50) NULL,	[Day24] [nvarchar](50) NULL,	[Day25] [nvarchar](50) NULL,	[Day26] [nvarchar](50) NULL,	[Day27] [nvarchar](50) NULL,	[Day28] [nvarchar](50) NULL,	[Day29] [nvarchar](50) NULL,	[DDay30] [nvarchar](50) NULL," & _
                         "[Day31] [nvarchar](50) NULL,[Department] [nvarchar](50) NULL,[Branch] [nvarchar](50) NULL,[Month] [nvarchar](50) NULL,[FY] [nvarchar](5) NULL,[Total] [float] NULL,[SrNo] [bigint] IDENTITY(1,1) NOT NULL,[Type] [nvarchar](50) NULL, " & _
                         "CONSTRAINT [PK_EmpAtttendenceRegister] PRIMARY KEY CLUSTERED " & _
                         "(	[SrNo] ASC" & _
                         ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                         ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Both float columns are added in a single ALTER, so if that statement fails, neither
        ' column is added.
        DBUpdatestring = "Alter table [Form 26Q Challan Details] Add [InterestRegRet] [float] NULL,[OtherRegStat] [float] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The same nullable ReasonForNonDed column goes into three detail tables, one statement
        ' each, so a failure on one table does not block the others.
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


        ' A row changes only if its first 41 characters equal the encoded old prefix. The new
        ' value is the encoded new prefix joined to the row's last 6 characters. Replace doubles
        ' single quotes so the encoded text stays inside its SQL literal.
        DBUpdatestring = "Update [LicenseDetails] Set ProductName = '" & Replace(EncryptString("TaxPro Enterprize LAN (F.Y. 2011-2012) - "), "'", "''") & "' + right(ProductName,6) " & _
                         " Where Left(ProductName, 41) = '" & Replace(EncryptString("TaxPro Enterprize LAN (F.Y. 2010-2011) - "), "'", "''") & "'"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Applies the same prefix rewrite to the second licence variant.
        DBUpdatestring = "Update [LicenseDetails] Set ProductName = '" & Replace(EncryptString("TaxPro Enterprize WAN (F.Y. 2011-2012) - "), "'", "''") & "' + right(ProductName,6) " & _
                         " Where Left(ProductName, 41) = '" & Replace(EncryptString("TaxPro Enterprize WAN (F.Y. 2010-2011) - "), "'", "''") & "'"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter table [Form 24Q Sal DetailNew] add [TotAmtDeductundr80CCF] [float] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter table [Annual Salary Details] add [Dedu80CCF] [float] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' Adds a loan heading, five loan labels and a ShowLoanDetails flag to the payslip
        ' settings.
        DBUpdatestring = "Alter table [PayslipSetting] Add	[LoanHeading] [nvarchar](100) NULL,[LoanLabel1] [nvarchar](100) NULL,	[LoanLabel2] [nvarchar](100) NULL,[LoanLabel3] [nvarchar](100) NULL,[LoanLabel4] [nvarchar](100) NULL,[LoanLabel5] [nvarchar](100) NULL,[ShowLoanDetails] [bit] NULL"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Existing values longer than 25 characters would make this ALTER fail, and the error
        ' would be skipped.
        DBUpdatestring = "Alter Table [ShiftMaster] Alter Column [WeekDayOff2] [nvarchar] (25)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Delete and insert run as one batch, so the table ends up holding only the single 11.0.0
        ' row.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & vbCrLf & "Insert Into [DatabaseVersion] Values ('11.0.0',11,0,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub

End Module
