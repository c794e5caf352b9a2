' Brings the SQL Server database behind cnTpForms up to a newer schema in one long run of
' statements. Key columns are made bigint or bounded text and Not Null, clustered primary keys are
' added, new tables and columns are created, and update triggers are installed that carry renamed
' class, department, designation and branch names into the tables that store those names as text.
' Every step builds its SQL in the shared DBUpdatestring, wraps it in a new SqlCommand held in
' DBUpdateCommand and runs it on cnTpForms. Errors are resumed past, so a step that fails or was
' already applied is skipped and later steps that depend on it may fail quietly too. The run ends
' by replacing the rows of [DatabaseVersion].
Partial Module DBPatches
    ''' <summary>
    ''' Runs every step on cnTpForms, which must already be open, since nothing here opens or closes
    ''' it. Because errors are resumed past, a closed connection makes every step fail without any
    ''' sign to the caller. It returns no value and reports no failure.
    ''' </summary>
    Sub UpdateDatabaseFrom1000()
        ' Makes each failed statement fall through to the next one. This is what lets the patch be
        ' run again: adding a column, table, trigger or constraint that already exists raises an
        ' error which is simply passed over. It also means order matters. If a Not Null change
        ' fails because a column still holds nulls, the primary key that follows it also fails,
        ' and the table is left without that key.
        On Error Resume Next
        ' Adds a nullable column, so existing rows need no value and the statement succeeds on a
        ' populated table. On a second run the column already exists and the error is passed over.
        DBUpdatestring = "Alter Table [Organisation Leave Structure] Add [ComputationToExclude] [nvarchar] (50) NUll"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        ' Zero removes the command time limit, so an Alter Column that rewrites a large table is
        ' not cut off partway. The steps below set the same value.
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Columns that will form the primary key are first made Not Null, because SQL Server
        ' refuses a primary key over a nullable column. If any existing row holds a null in one of
        ' them, this change fails and so does the key below.
        DBUpdatestring = "Alter Table [Organisation Leave Structure] Alter Column [DeductorAssesseeNo] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Organisation Leave Structure] Alter Column [FY] [nvarchar] (10) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Organisation Leave Structure] Alter Column [PaidLeave] [nvarchar] (50) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Organisation Leave Structure] Alter COlumn [CategoryName] [nvarchar] (50) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' The key allows one row per deductor, year, paid-leave name and category. For example,
        ' two existing rows for deductor 5 with the same FY, leave name and category make the
        ' constraint fail, and the table stays without a key. Clustered means rows are stored
        ' ordered by these four columns.
        DBUpdatestring = "Alter Table [Organisation Leave Structure] Add Constraint Pk_OrganisationClasswiseLeaveStructure Primary Key Clustered (DeductorAssesseeNo,FY,PaidLeave,CategoryName)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Same pattern as the leave structure: each key column of the attendance register is made
        ' bigint or bounded nvarchar and Not Null, then the four-column key is added.
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Alter Column [DeductorAssesseeNo] [bigint] Not Null "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Alter Column [DeductorId] [bigint] Not Null "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Alter Column [EmployeeId] [bigint] Not Null "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Alter Column [AY] [nvarchar] (50) Not Null "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Alter Column [MonthName] [nvarchar] (20) Not Null "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' One row per deductor, employee, AY and month name. The month is text, so two spellings
        ' of the same month count as different key values.
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add Constraint Pk_EmployeeMonthlyAttendanceRegister Primary Key Clustered (DeductorAssesseeNo,EmployeeId,AY,MonthName)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Monthly salary rows follow the same pattern and are keyed by deductor, employee, FY and
        ' SalMonth.
        DBUpdatestring = "Alter Table [Monthly Salary Details] Alter Column [DeductorAssesseeNo] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Monthly Salary Details] Alter Column [EmployeeID] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Monthly Salary Details] Alter Column [FY] [nvarchar] (20) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Monthly Salary Details] Alter Column [SalMonth] [nvarchar] (20) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Monthly Salary Details] Add Constraint Pk_MonthlySalary Primary Key Clustered (DeductorAssesseeNo,EmployeeID,FY,SalMonth)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' TDS rows are keyed like salary rows, but MonthName is limited to 10 characters.
        ' Shrinking a column fails if any stored value is longer, and in that case the key below
        ' fails as well.
        DBUpdatestring = "Alter Table [Employee TDS Details] Alter Column [DeductorAssesseeNo] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee TDS Details] Alter Column [EmployeeID] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee TDS Details] Alter Column [FY] [nvarchar] (20) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee TDS Details] Alter Column [MonthName] [nvarchar] (10) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee TDS Details] Add Constraint Pk_EmployeeTDSDetails Primary Key Clustered (DeductorAssesseeNo,EmployeeID,FY,MonthName)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Creates the table with its key in a single statement, so a new table gets the key
        ' without a separate step. If the table already exists, the whole statement errors and is
        ' passed over, leaving the existing table as it is. The VB line continuations only join
        ' string pieces into one SQL statement.
        DBUpdatestring = "CREATE TABLE [dbo].[Employee Deduction For Estimated TDS Computation](  [DeductorAssesseeNo] [bigint] NOT NULL,  " & _
"[FY] [nvarchar](50) NOT NULL,  [EmployeeID] [bigint] NOT NULL, [DeductibleAmount] [float] NULL, [Remark] [nchar](10) NULL,  " & _
"CONSTRAINT [PK_Employee Deduction For Estimated TDS Computation] PRIMARY KEY CLUSTERED   (  [DeductorAssesseeNo] ASC,  [FY] ASC, " & _
" [EmployeeID] Asc  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, " & _
"ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]  ) ON [PRIMARY] "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' A nullable date column, so existing salary-detail rows need no value.
        DBUpdatestring = "Alter Table [Deductor Salray Detail] Add   [RevisionWEFDate] [smalldatetime] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Runs after the create above, so Remark ends up as nvarchar(MAX) whether the table was
        ' just created with nchar(10) or already existed. Widening a text column cannot truncate
        ' stored text.
        DBUpdatestring = "Alter Table [Employee Deduction For Estimated TDS Computation] Alter Column [Remark] [nvarchar] (MAX) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Manual attendance rows are keyed per deductor, employee and AttendanceDate.
        DBUpdatestring = "Alter Table [Manual Daily Attendance] Alter Column [DeductorAssesseeNo] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Manual Daily Attendance] Alter Column [EmployeeID] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Manual Daily Attendance] Alter Column [AttendanceDate] [datetime] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' AttendanceDate is datetime, so the key compares the full date and time. Two entries for
        ' one employee on the same day with different times are both allowed, while two with
        ' identical values make the key fail.
        DBUpdatestring = "Alter Table [Manual Daily Attendance] Add Constraint PK_ManualDailyAttendance Primary Key Clustered (DeductorAssesseeNo,EmployeeID,AttendanceDate)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Keyed on DeductorAssesseeNo alone, so the table can hold at most one row per deductor. A
        ' second existing row for the same deductor makes the key fail.
        DBUpdatestring = "Alter Table [TDS Authority Details] Alter Column [DeductorAssesseeNo] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [TDS Authority Details] Add Constraint PK_TDSAuthority Primary Key CLustered (DeductorAssesseeNo)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [LicenseDetails] Set RenewalDue='" & EncryptString("30/04/2010").ToString & "' Where RenewalDue Is Null or RenewalDue = ''"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Same pattern for AirMailSalaryDetails. FY becomes nchar(10), which pads shorter values
        ' with spaces to ten characters.
        DBUpdatestring = "Alter Table AirMailSalaryDetails Alter Column [DeductorAssesseeNo] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table AirMailSalaryDetails Alter Column [FY] [nchar] (10) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table AirMailSalaryDetails Alter Column [EmployeeID] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table AirMailSalaryDetails Alter Column [TDSMonth] [nvarchar] (10) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table AirMailSalaryDetails Add Constraint PK_AirMailSalaryDetails Primary Key Clustered (DeductorAssesseeNo,FY,EmployeeID,TDSMonth)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' FinancialYear becomes nchar(10) here as well, and AssesseeNo plays the deductor role in
        ' the key.
        DBUpdatestring = "Alter Table [AnnualReturn2BasicInfo] Alter Column [AssesseeNo] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [AnnualReturn2BasicInfo] Alter Column [FinancialYear] [nchar] (10) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [AnnualReturn2BasicInfo] Alter Column [EmployeeID] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' The Clustered keyword is left out here. SQL Server makes a primary key clustered by
        ' default when the table has no clustered index yet, and nonclustered otherwise.
        DBUpdatestring = "Alter Table [AnnualReturn2BasicInfo] Add Constraint PK_AnnualReturn2BasicInfo Primary Key (AssesseeNo,FinancialYear,EmployeeID)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' ContributionMonth joins the key, so contributions are kept as one row per assessee, FY,
        ' month and employee.
        DBUpdatestring = "Alter Table [Annual Return Contribution Info] Alter Column [AssesseeNo] [bigint] Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Annual Return Contribution Info] Alter Column [FY] [nchar] (10) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Annual Return Contribution Info] Alter Column [ContributionMonth] [nvarchar] (10) Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Annual Return Contribution Info] Alter Column [EmployeeID] [bigint]  Not Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Annual Return Contribution Info] Add Constraint PK_AnnualReturnContributionInfo Primary Key Clustered (AssesseeNo,FY,ContributionMonth,EmployeeID)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Adding an Identity(1,1) column numbers the existing rows from 1 upward as it is added.
        ' Each master row therefore gets a unique, non-null value, which is why the column can
        ' serve alone as the primary key added below. Department and designation get the same
        ' treatment next.
        DBUpdatestring = "Alter Table [Employee Class Info] Add [ClassSeqNo] [bigint] Identity (1,1)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee Department Info] Add [DeptSeqNo] [bigint] Identity (1,1)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee Designation Info] Add [DesigSeqNo] [bigint] Identity (1,1)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' The key is placed on the sequence number rather than on the class name, so a class can
        ' be renamed without touching the key. It must run after the identity column exists.
        DBUpdatestring = "Alter Table [Employee Class Info] Add Constraint PK_EmployeeClass Primary Key Clustered (ClassSeqNo)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' BeforeUpdateClass and BeforeUpdateID hold the old class name and the deductor id it
        ' belonged to, and the trigger below reads them to find the rows to rename. They are added
        ' before the trigger because its body names these columns.
        DBUpdatestring = "Alter Table [Employee Class Info] Add [BeforeUpdateClass] [nvarchar] (100) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee Class Info] Add [BeforeUpdateID] [bigint] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' CREATE TRIGGER must be the only statement in its batch. That is why the whole trigger
        ' text is built into one string and run as one command. On a second run the create fails
        ' because the trigger exists, and the existing trigger is kept.
        DBUpdatestring = "Create  trigger TR_Employee_Class_Master  on dbo.[Employee Class Info] For Update "
        DBUpdatestring = DBUpdatestring & vbCrLf & "As"
        DBUpdatestring = DBUpdatestring & vbCrLf & " Begin"
        ' Update(ClassName) is true when ClassName appears in the SET list of the triggering
        ' statement, even if its value did not change. Updates that touch only other columns do
        ' nothing here.
        DBUpdatestring = DBUpdatestring & vbCrLf & "  If Update(ClassName) "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Begin "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   --UPDATE EMPLOYEE MASTER"
        ' The join is against the whole [Employee Class Info] table, not only the changed rows.
        ' For example, a caller sets ClassName='Senior', BeforeUpdateClass='Staff' and
        ' BeforeUpdateID=5 on one row. Every EmployeeInfo row with Class='Staff' and DeductorID=5
        ' then becomes 'Senior'. If BeforeUpdateClass does not hold the old name, no rows match
        ' and nothing is renamed.
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[EmployeeInfo] Set  dbo.[EmployeeInfo].Class=[Employee Class Info].ClassName From " & _
                                                   " dbo.[Employee Class Info] Where  " & _
                                                   " dbo.[EmployeeInfo].Class = dbo.[Employee Class Info].BeforeUpdateClass And  " & _
                                                   " dbo.[EmployeeInfo].DeductorID=dbo.[Employee Class Info].BeforeUpdateID "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   --UPDATE DAILY ATTENDANCE REGISTER"
        ' The other tables in this trigger match on DeductorAssesseeNo rather than on
        ' BeforeUpdateID. Their rename therefore depends only on BeforeUpdateClass holding the old
        ' name and on the master row's DeductorAssesseeNo.
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Daily Attendance Register] Set dbo.[Daily Attendance Register].Category=[Employee Class Info].ClassName From " & _
                                                    " dbo.[Employee Class Info] Where dbo.[Daily Attendance Register].Category=dbo.[Employee Class Info].BeforeUpdateClass And " & _
                                                    " dbo.[Daily Attendance Register].DeductorAssesseeNo=dbo.[Employee Class Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   --UPDATE Employee Daily Attendance Details"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Employee Daily Attendance Details] Set dbo.[Employee Daily Attendance Details].Category=[Employee Class Info].ClassName From " & _
                                                   " dbo.[Employee Class Info] Where dbo.[Employee Daily Attendance Details].Category=dbo.[Employee Class Info].BeforeUpdateClass And " & _
                                                   " dbo.[Employee Daily Attendance Details].DeductorAssesseeNo=dbo.[Employee Class Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   --UPDATE SHIFT RULS"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.ShiftRules Set dbo.ShiftRules.[Level]=[Employee Class Info].ClassName From " & _
                                                    "dbo.[Employee Class Info] Where  dbo.ShiftRules.[Level]=dbo.[Employee Class Info].BeforeUpdateClass And " & _
                                                    "dbo.ShiftRules.DeductorAssesseeNo=dbo.[Employee Class Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   --Organisation Grade Pay Details"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Organisation Grade Pay Details] Set dbo.[Organisation Grade Pay Details].GradeName=[Employee Class Info].ClassName From " & _
                                                   " dbo.[Employee Class Info] Where dbo.[Organisation Grade Pay Details].GradeName=dbo.[Employee Class Info].BeforeUpdateClass And " & _
                                                   "dbo.[Organisation Grade Pay Details].DeductorAssesseeNo=dbo.[Employee Class Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   --UPDATE LEAVE STRUCTURE"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Organisation Leave Structure] Set dbo.[Organisation Leave Structure].CategoryName=[Employee Class Info].ClassName From " & _
                                                   " dbo.[Employee Class Info] Where dbo.[Organisation Leave Structure].CategoryName=dbo.[Employee Class Info].BeforeUpdateClass And " & _
                                                   "dbo.[Organisation Leave Structure].DeductorAssesseeNo=dbo.[Employee Class Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   End"
        DBUpdatestring = DBUpdatestring & vbCrLf & "End"
        ' No CommandTimeout is set on this command, so it keeps the SqlCommand default limit.
        ' Creating a trigger reads no table rows.
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.ExecuteNonQuery()
        ' The department key depends only on the DeptSeqNo identity column added earlier, not on
        ' the trigger above.
        DBUpdatestring = "Alter Table [Employee Department Info] Add Constraint PK_Employee_Department_Info Primary Key Clustered (DeptSeqNo)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Both columns are added in one statement. If either one already exists the statement
        ' fails as a whole and neither is added.
        DBUpdatestring = "ALter Table [Employee Department Info] Add [BeforeUpdateDept] [nvarchar] (100) Null,[BeforeUpdateID] [bigint] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Department renames cascade the same way class renames do. EmployeeInfo matches on
        ' DeductorID=BeforeUpdateID, while the attendance and shift tables match on
        ' DeductorAssesseeNo. All of them need BeforeUpdateDept to hold the old name.
        DBUpdatestring = "Create  trigger TR_Employee_Department_Master  on dbo.[Employee Department Info] For Update "
        DBUpdatestring = DBUpdatestring & vbCrLf & "As "
        DBUpdatestring = DBUpdatestring & vbCrLf & " Begin"
        DBUpdatestring = DBUpdatestring & vbCrLf & "  If Update(DepartmentName)"
        DBUpdatestring = DBUpdatestring & vbCrLf & "   Begin"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --UPDATE EMPLOYEE MASTER"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[EmployeeInfo] Set  dbo.[EmployeeInfo].Department=[Employee Department Info].DepartmentName From " & _
                                                   " dbo.[Employee Department Info] Where  " & _
                                                   " dbo.[EmployeeInfo].Department = dbo.[Employee Department Info].BeforeUpdateDept And " & _
                                                   " dbo.[EmployeeInfo].DeductorID=dbo.[Employee Department Info].BeforeUpdateID "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   --UPDATE DAILY ATTENDANCE REGISTER"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Daily Attendance Register] Set dbo.[Daily Attendance Register].Department=[Employee Department Info].DepartmentName From " & _
                                                   " dbo.[Employee Department Info] Where dbo.[Daily Attendance Register].Department=dbo.[Employee Department Info].BeforeUpdateDept And  " & _
                                                   " dbo.[Daily Attendance Register].DeductorAssesseeNo=dbo.[Employee Department Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   --UPDATE Employee Daily Attendance Details"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Employee Daily Attendance Details] Set dbo.[Employee Daily Attendance Details].Department=[Employee Department Info].DepartmentName From " & _
                                                   " dbo.[Employee Department Info] Where dbo.[Employee Daily Attendance Details].Department=dbo.[Employee Department Info].BeforeUpdateDept And  " & _
                                                   " dbo.[Employee Daily Attendance Details].DeductorAssesseeNo=dbo.[Employee Department Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   --UPDATE SHIFT RULS"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.ShiftRules Set dbo.ShiftRules.Department=[Employee Department Info].DepartmentName From " & _
                                                   "dbo.[Employee Department Info] Where  dbo.ShiftRules.Department=dbo.[Employee Department Info].BeforeUpdateDept And " & _
                                                   "dbo.ShiftRules.DeductorAssesseeNo=dbo.[Employee Department Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   End"
        DBUpdatestring = DBUpdatestring & vbCrLf & "End"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee Designation Info] Add Constraint PK_Employee_Designation_Master Primary Key Clustered (DesigSeqNo)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' BeforeUpdateDesignation is nvarchar(50), while the class and department before-values
        ' are nvarchar(100).
        DBUpdatestring = "Alter Table [Employee Designation Info] Add [BeforeUpdateDesignation] [nvarchar] (50) Null,[BeforeUpdateID] [bigint] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' The designation trigger updates only EmployeeInfo; no other table follows a designation
        ' rename.
        DBUpdatestring = "Create  trigger TR_Employee_Designation_Master  on dbo.[Employee Designation Info] For Update "
        DBUpdatestring = DBUpdatestring & vbCrLf & "As "
        DBUpdatestring = DBUpdatestring & vbCrLf & " Begin"
        DBUpdatestring = DBUpdatestring & vbCrLf & "  If Update(Designation) "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   Begin"
        DBUpdatestring = DBUpdatestring & vbCrLf & "   --UPDATE EMPLOYEE MASTER"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[EmployeeInfo] Set  dbo.[EmployeeInfo].Designation=[Employee Designation Info].Designation From  dbo.[Employee Designation Info] Where  " & _
                                                   " dbo.[EmployeeInfo].Designation = dbo.[Employee Designation Info].BeforeUpdateDesignation And " & _
                                                   " dbo.[EmployeeInfo].DeductorID=dbo.[Employee Designation Info].BeforeUpdateID "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   End"
        DBUpdatestring = DBUpdatestring & vbCrLf & "End"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' The branch master follows the same identity-then-key pattern. Here the old-value columns
        ' are named OldBranch and OldID, and they are added before the key.
        DBUpdatestring = "Alter Table [Employee Branch Info] Add [BranchSeqNo] [bigint] Identity (1,1)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee Branch Info] Add [OldBranch] [nvarchar] (100) Null,[OldID] [bigint] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee Branch Info] Add Constraint PK_Employee_Branch_Master Primary Key Clustered (BranchSeqNo)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Cascades a renamed BranchName into the tables that store the branch as text. Each UPDATE
        ' matches rows whose branch column equals OldBranch, then narrows by owner in one of three
        ' ways depending on the table: DeductorID=OldID, DeductorAssesseeNo, or AssesseeNo against
        ' DeductorAssesseeNo.
        DBUpdatestring = "Create  trigger TR_Employee_Branch_Master  on dbo.[Employee Branch Info] For Update"
        DBUpdatestring = DBUpdatestring & vbCrLf & "As"
        DBUpdatestring = DBUpdatestring & vbCrLf & "Begin"
        DBUpdatestring = DBUpdatestring & vbCrLf & vbTab & "IF Update(BranchName)"
        DBUpdatestring = DBUpdatestring & vbCrLf & vbTab & "Begin"
        DBUpdatestring = DBUpdatestring & vbCrLf & vbTab & vbTab & "--UPDATE EMPLOYEE MASTER"
        ' Example: a row updated to BranchName='North', OldBranch='Main', OldID=7 renames every
        ' EmployeeInfo row with Branch='Main' and DeductorID=7 to 'North'.
        DBUpdatestring = DBUpdatestring & vbCrLf & "   " & _
                                                   "Update dbo.[EmployeeInfo] Set  dbo.[EmployeeInfo].Branch=[Employee Branch Info].BranchName From " & _
                                                   " dbo.[Employee Branch Info] Where  " & _
                                                   " dbo.[EmployeeInfo].Branch = dbo.[Employee Branch Info].OldBranch And " & _
                                                   " dbo.[EmployeeInfo].DeductorID=dbo.[Employee Branch Info].OldID "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --ALLOWANCE FORMULA LIST"
        ' Allowance formula and slab rows are matched by DeductorAssesseeNo, so for them OldID
        ' plays no part.
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Allowance Formulae List] Set dbo.[Allowance Formulae List].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   " dbo.[Employee Branch Info] Where dbo.[Allowance Formulae List].Branch=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "dbo.[Allowance Formulae List].DeductorAssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --UPDATE ALLOWANCE SLAB"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Allowance Slabs] Set dbo.[Allowance Slabs].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where " & _
                                                   " dbo.[Allowance Slabs].Branch=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "dbo.[Allowance Slabs].DeductorAssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --DAILY ATTENDANCE REGISTER"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Daily Attendance Register] Set dbo.[Daily Attendance Register].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where " & _
                                                   " dbo.[Daily Attendance Register].Branch=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "dbo.[Daily Attendance Register].DeductorAssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        ' A T-SQL -- comment runs to the end of its line. This label is appended with no line
        ' break, so it sits after the previous UPDATE on the same line. The next piece starts with
        ' vbCrLf, which ends the comment before the following UPDATE. Any statement appended after
        ' a comment must begin with a line break, or it would be commented out.
        DBUpdatestring = DBUpdatestring & "    --Deductee Info"
        ' DeducteeInfo is matched by DeductorID against OldID, as are EmployeeInfo, Other Client
        ' Details and PurchaserInfo. For these tables to follow a rename, OldID must hold the
        ' deductor id.
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[DeducteeInfo] Set dbo.[DeducteeInfo].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[DeducteeInfo].Branch=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "  dbo.[DeducteeInfo].DeductorID=dbo.[Employee Branch Info].OldID "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --Employee Daily Attendance Details"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Employee Daily Attendance Details] Set dbo.[Employee Daily Attendance Details].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[Employee Daily Attendance Details].Branch=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "  dbo.[Employee Daily Attendance Details].DeductorAssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --Form5AKarnataka "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Form5AKarnataka] Set dbo.[Form5AKarnataka].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[Form5AKarnataka].Branch=dbo.[Employee Branch Info].OldBranch And  " & _
                                                   "dbo.[Form5AKarnataka].DeductorAssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & "   --Form5AKarnataka_Details"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Form5AKarnataka_Details] Set dbo.[Form5AKarnataka_Details].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[Form5AKarnataka_Details].Branch=dbo.[Employee Branch Info].OldBranch And dbo.[Form5AKarnataka_Details].DeductorAssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --Other Client Details "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Other Client Details] Set dbo.[Other Client Details].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[Other Client Details].Branch=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "dbo.[Other Client Details].DeductorID=dbo.[Employee Branch Info].OldID "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --ProfessionTax"
        ' The two profession-tax tables keep the owner in AssesseeNo and match it against the
        ' master's DeductorAssesseeNo.
        DBUpdatestring = DBUpdatestring & vbCrLf & "  Update dbo.[ProfessionTax] Set dbo.[ProfessionTax].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[ProfessionTax].Branch=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "dbo.[ProfessionTax].AssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & "    --ProfTaxNoOfEmployees "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[ProfTaxNoOfEmployees] Set dbo.[ProfTaxNoOfEmployees].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[ProfTaxNoOfEmployees].Branch=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "dbo.[ProfTaxNoOfEmployees].AssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --PurchaserInfo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[PurchaserInfo] Set dbo.[PurchaserInfo].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[PurchaserInfo].Branch=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "dbo.[PurchaserInfo].DeductorID=dbo.[Employee Branch Info].OldID "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --RotationDetails "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[RotationDetails] Set dbo.[RotationDetails].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[RotationDetails].Branch=dbo.[Employee Branch Info].oldBranch And " & _
                                                   "dbo.[RotationDetails].DeductorAssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --Shift Hour Day Bifurcation "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[Shift Hour Day Bifurcation] Set dbo.[Shift Hour Day Bifurcation].Branch=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[Shift Hour Day Bifurcation].Branch=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "dbo.[Shift Hour Day Bifurcation].DeductorAssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & "    --ShiftMaster "
        ' ShiftMaster and ShiftRules store the branch in a column named BranchName rather than
        ' Branch.
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[ShiftMaster] Set dbo.[ShiftMaster].BranchName=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[ShiftMaster].BranchName=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "dbo.[ShiftMaster].DeductorAssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & vbTab & "    --ShiftRules"
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[ShiftRules] Set dbo.[ShiftRules].BranchName=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[ShiftRules].BranchName=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "dbo.[ShiftRules].DeductorAssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNo "
        DBUpdatestring = DBUpdatestring & vbCrLf & "    --UserBranchPermission "
        ' Permitted-branch text is renamed as well, so it keeps matching the master's new branch
        ' name.
        DBUpdatestring = DBUpdatestring & vbCrLf & "    Update dbo.[UserBranchPermission] Set dbo.[UserBranchPermission].BranchPermitted=dbo.[Employee Branch Info].BranchName From " & _
                                                   "dbo.[Employee Branch Info] Where" & _
                                                   " dbo.[UserBranchPermission].BranchPermitted=dbo.[Employee Branch Info].OldBranch And " & _
                                                   "dbo.[UserBranchPermission].DeductorAssesseeNo=dbo.[Employee Branch Info].DeductorAssesseeNO "
        DBUpdatestring = DBUpdatestring & vbCrLf & "   End"
        DBUpdatestring = DBUpdatestring & vbCrLf & "End"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Created with its composite key in one statement, giving one row per deductor, employee
        ' and FY that holds the float amounts. Where the table already exists, the statement
        ' errors and is passed over.
        DBUpdatestring = "CREATE TABLE [dbo].[Employee Declaration](  [DeductorAssesseeNo] [bigint] NOT NULL,  [EmployeeID] [bigint] NOT NULL, " & _
                          " [FY] [nchar](10) NOT NULL,  [OtherIncome1] [float] NULL, [OtherIncome2] [float] NULL," & _
                          " [Int80CCE] [float] NULL, [Int80D] [float] NULL, [Int80DD] [float] NULL,  [Int80DDB] [float] NULL,  [Int80E] [float] NULL," & _
                          " [Int80G] [float] NULL, [Int80GG] [float] NULL," & _
                          " CONSTRAINT [PK_Employee Declaration] PRIMARY KEY CLUSTERED  ( [DeductorAssesseeNo] ASC, [EmployeeID] ASC, " & _
                          " [FY] Asc  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                          " ) ON [PRIMARY] "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' The description columns are added separately from the create, so a table that already
        ' existed also gets them.
        DBUpdatestring = "Alter Table [Employee Declaration] Add [OtherDesc1] [nvarchar] (50) Null,[OtherDesc2] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Checks INFORMATION_SCHEMA for the AccountPattern column so the block below runs only
        ' once. The Update inside sets every row to the default pattern, and on a later run it
        ' would overwrite patterns already chosen.
        DBUpdatestring = "Select Column_Name From INFORMATION_SCHEMA.COLUMNS Where Table_name='Deductor E-Mail Details' And  Column_Name='AccountPattern'"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' ExecuteScalar returns Nothing when the query yields no row, which here means the column
        ' does not exist yet.
        If DBUpdateCommand.ExecuteScalar Is Nothing Then
            DBUpdatestring = "Alter Table [Deductor E-Mail Details] Add [AccountPattern] [nvarchar] (50) Null,[DefaultAccount] [bit] Null "
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
            ' Gives every existing row the same pattern and flags it as default. This must run
            ' before the Not Null change below, which would otherwise fail on the nulls left by
            ' the Add.
            DBUpdatestring = "Update [Deductor E-Mail Details] Set AccountPattern='Default Pattern' ,DefaultAccount=1"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
            DBUpdatestring = "Alter Table [Deductor E-Mail Details] Alter Column [DeductorAssesseeNo] [bigint] Not Null"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
            DBUpdatestring = "Alter Table [Deductor E-Mail Details] Alter column [AccountPattern] [nvarchar] (50) Not Null"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
            ' Every existing row now has the same pattern, so the key succeeds only if each
            ' deductor has at most one row. For example, two rows for deductor 5 would both become
            ' (5,'Default Pattern') and the key would fail.
            DBUpdatestring = "Alter Table [Deductor E-Mail Details] Add Constraint PK_EmailOptions Primary Key Clustered  (DeductorAssesseeNo,AccountPattern)"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If
        ' Placed outside the check, so it runs on every call. When the column already exists the
        ' error is passed over.
        DBUpdatestring = "Alter Table [Deductor E-Mail Details] Add [PatternSignature] [varbinary] (Max)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' The table is created without a key, and the key is added as its own step. A database
        ' that already has the table therefore still gets the key if it lacks one. DocName is Not
        ' Null because it is part of that key.
        DBUpdatestring = "Create Table [Employee Attached Documents] ([DeductorAssesseeNo] [bigint] Not Null,[EmployeeID] [bigint] Not Null" & _
                         ",[DocName] [nvarchar] (50) Not Null,[DocContent] [varbinary] (Max) Null,[DocAddedOn] [smalldatetime] Null" & _
                         ",[DocAddedBy] [nvarchar] (50) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Employee Attached Documents] Add Constraint PK_Employee_Attached_Document Primary Key Clustered (DeductorAssesseeNo,EmployeeID,DocName) "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [PayslipSetting] Add [AuthorisedSignature] [varbinary] (max) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' No key is defined and DeductorAssesseeNo is nullable, so the database does not prevent
        ' duplicate rows for the same column name.
        DBUpdatestring = "Create Table [SalarySheetStructure] ([DeductorAssesseeNo] [bigint] Null,[ColName] [nvarchar] (Max),[HideCol] [bit] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' A nullable smallint, so existing option rows need no value.
        DBUpdatestring = "Alter Table [Deductor Option Details] Add [OptionforFormulaDefinition] [smallint] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Also created without a key, and every column is nullable.
        DBUpdatestring = "Create Table [TempCFLeaves] ([DeductorID] [bigint] Null,[EmployeeID] [bigint] Null,[FY] [nchar] (10) Null,[Carried] [float] Null," & _
                         "[CFLeave] [nvarchar] (50) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        DBUpdatestring = "Alter Table [Deductor Option Details] Add [DoNotComputeSalaryForWhomePaymentModeIsOnHold] [bit] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Clears the table and inserts the version rows in one batch, so the two inserts follow
        ' the delete. Both rows carry the version text '10.1.0' and the numbers 10 and 1, one row
        ' per product label. This step comes last and runs even when earlier steps failed, because
        ' errors are passed over.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & vbCrLf & "Insert Into [DatabaseVersion] Values ('10.1.0',10,1,'TaxPro EnterPrize')"
        DBUpdatestring = DBUpdatestring & vbCrLf & "Insert Into [DatabaseVersion] Values ('10.1.0',10,1,'TaxPro Payroll')"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub
End Module
