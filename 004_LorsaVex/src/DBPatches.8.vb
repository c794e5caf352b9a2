' Upgrades a SQL Server database schema from 9.4.0 to 9.5.0 by running a long fixed sequence of
' CREATE, ALTER, DROP and data statements through the shared connection cnTpForms. Each step puts
' its SQL in the shared DBUpdatestring and runs it through a new SqlCommand held in the shared
' DBUpdateCommand. Most steps run unconditionally and depend on error skipping, so they quietly
' fail when the object already exists. A few data backfills sit behind INFORMATION_SCHEMA or
' sys.objects checks, so they run only on the first pass. The last step rewrites the
' DatabaseVersion table, so the stamp changes only after every earlier step has been attempted.
Imports System.Data.SqlClient

Partial Module DBPatches

#Region "Version 9.4.0"

    ''' <summary>
    ''' Runs every 9.4.0 to 9.5.0 schema step in a fixed order. It uses the module-level
    ''' DBUpdatestring, DBUpdateCommand, strSQL and cnTpForms. ExecuteNonQuery needs an open
    ''' connection, and this method never opens cnTpForms, so the caller must open it first.
    ''' </summary>
    Public Sub UpdateDatabaseFrom940()
        ' Any failing statement is skipped and execution moves on to the next one. That is what
        ' lets an ALTER that adds an existing column, or a CREATE of an existing table, pass on a
        ' rerun. Without this line the first such error would abort the whole upgrade before the
        ' version stamp is written.
        On Error Resume Next

        ' The table has no key or uniqueness constraint. On a database that already has it, the
        ' CREATE fails and the error is ignored.
        DBUpdatestring = "Create Table [UserBranchPermission] ([UserName] [nvarchar] (50),[DeductorAssesseeNo] [bigint] Null,[Branchpermitted] [nvarchar] (50) Null )"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        ' A timeout of zero removes the ADO.NET command time limit, so long ALTERs on large tables
        ' are not cut off. Every command below sets the same value.
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Report Monthly Basic Details] Add [Department] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [PayslipInstructions] [nvarchar] (Max) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Report Monthly Basic Details] Add [PayslipInstruction] [nvarchar] (Max) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Both columns are added in one ALTER, which SQL Server applies as a unit. If either
        ' column already exists, neither is added.
        DBUpdatestring = "Alter Table [Deductor Option Details] Add [PaySlipFont] [nvarchar] (50) Null,[FontSize] [nvarchar] (10) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' ExecuteScalar returns the first column of the first row, here the column name, or
        ' Nothing when the query finds no row. So the block below runs only while PTWEF is
        ' missing, and its backfill happens once.
        DBUpdatestring = "Select Column_name 'Column Name',Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='PT Slabs Details' And Column_name='PTWEF'"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        If DBUpdateCommand.ExecuteScalar Is Nothing Then
            ' The column must exist before the date backfill and the SlabCount work that follow
            ' can use it.
            DBUpdatestring = "Alter Table [PT Slabs Details] Add [PTWEF] [smalldatetime] Null"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()


            ' Every existing slab row gets the same effective date, 1 April 2008, and Format writes
            ' it month first.
            DBUpdatestring = "Update [PT Slabs Details] Set PTWEF='" & Format(New Date(2008, 4, 1), "MM/dd/yyyy") & "'"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()

            ' SlabCount is added only inside this guard, so it is filled only on the pass that
            ' also creates PTWEF.
            DBUpdatestring = "Alter Table  [PT Slabs Details] Add [SlabCount] [int] Null"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()

            Dim daPT As New System.Data.SqlClient.SqlDataAdapter
            Dim dsPT As New DataSet
            Dim dtPT As New DataTable
            Dim strPT() As String
            Dim ir As Integer
            ' The rows are read after the PTWEF update, so every loaded row carries the 2008-04-01
            ' date. The groups below therefore differ only by DeductorAssesseeNo and State.
            strSQL = "Select * From [PT Slabs Details]"
            daPT = New SqlClient.SqlDataAdapter(strSQL, cnTpForms)
            daPT.Fill(dsPT, "PTSlab")
            strPT = {"DeductorAssesseeNo", "State", "PTWEF"}
            ' ToTable with True returns distinct rows over the three named columns, giving one row
            ' per slab group.
            dtPT = dsPT.Tables(0).DefaultView.ToTable(True, strPT)
            For ir = 0 To dtPT.Rows.Count - 1
                ' Compute takes the highest intRowNO among the in-memory rows of the current group
                ' and writes that number into the SQL text. The WHERE clause then stamps it on
                ' every row of the group. For example, a group whose rows have intRowNO 1, 2 and 3
                ' gets SlabCount=3 on all three rows. The date is matched through style 101, which
                ' renders PTWEF as mm/dd/yyyy.
                strSQL = "Update [PT Slabs Details] Set SlabCount=" + dsPT.Tables(0).Compute("Max(intRowNO)", "DeductorAssesseeNo=" + dtPT.Rows(ir)("DeductorAssesseeNo").ToString + " And State='" + dtPT.Rows(ir)("State") + "' And PTWEF='" + dtPT.Rows(ir)("PTWEF") + "'").ToString + " " & " Where DeductorAssesseeNo=@DeductorAssesseeNo And State=@State And Convert(nvarchar,PTWEF,101)=@PTWEF"
                DBUpdateCommand = New SqlClient.SqlCommand(strSQL, cnTpForms)
                DBUpdateCommand.Parameters.AddWithValue("@DeductorAssesseeNo", dtPT.Rows(ir)("DeductorAssesseeNo"))
                DBUpdateCommand.Parameters.AddWithValue("@State", dtPT.Rows(ir)("State"))
                ' The quoted slashes make them literal, so the value is always 04/01/2008 whatever
                ' the culture's date separator. That matches the text produced by Convert style
                ' 101 in the WHERE clause.
                DBUpdateCommand.Parameters.AddWithValue("@PTWEF", Format(dtPT.Rows(ir)("PTWEF"), "MM'/'dd'/'yyyy"))
                DBUpdateCommand.CommandTimeout = 0
                DBUpdateCommand.ExecuteNonQuery()
            Next
        End If

        ' Three FormNo 5 tables receive the same four columns, FY, Branch, MonthFrom and MonthTo,
        ' each in a single ALTER.
        DBUpdatestring = "AlTER TABLE [FormNo 5]  Add [FY] [nvarchar] (5) Null,[Branch] [nvarchar] (50) Null,[MonthFrom] [nvarchar] (10) Null,[MonthTo] [nvarchar] (10) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [FormNo 5 ChallanDetails] Add [FY] [nvarchar] (5) Null,[Branch] [nvarchar] (50) Null,[MonthFrom] [nvarchar] (10) Null,[MonthTo] [nvarchar] (10) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [FormNo 5 InsuranceDetails] Add [FY] [nvarchar] (5) Null,[Branch] [nvarchar] (50) Null,[MonthFrom] [nvarchar] (10) Null,[MonthTo] [nvarchar] (10) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The drop is unconditional, and any rows in the table are removed with it. On later runs
        ' the table is already gone, the statement fails, and the error is ignored.
        DBUpdatestring = "Drop Table [FormFamilyDeclaration_ESIC]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The existing AssesseeNo values are discarded, not copied. EmployeeID, added next, starts
        ' out null on every existing row.
        DBUpdatestring = "Alter Table [FormFamilyDeclaration_ESIC_Details] Drop Column [AssesseeNo]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [FormFamilyDeclaration_ESIC_Details] Add [EmployeeID] [bigint] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' FormNo 2 Details goes through the same swap: AssesseeNo is dropped and a nullable
        ' EmployeeID is added. The header table FormNo 2 is dropped right after.
        DBUpdatestring = "ALter Table [FormNo 2 Details] Drop Column [AssesseeNo]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [FormNo 2 Details] Add [EmployeeID] [bigint] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Drop Table [FormNo 2]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The new ESIC form table keeps an AssesseeNo column and has no primary key.
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo1_ESIC](  [Name] [varchar](50) NULL,[FatherName] [varchar](50) NULL, [InsuranceNo] [nvarchar](50) NULL,[DOB] [nvarchar](50) NULL,[MaritalStatus] [char](1) NULL,[Sex] [bit] NULL, [PresentAdd1] [nvarchar](50) NULL,[PresentAdd2] [nvarchar](50) NULL,[PresentPin] [int] NULL,[BrOffice] [varchar](50) NULL,[PermanentAdd1] [nvarchar](50) NULL,[PermanentAdd2] [nvarchar](50) NULL,[PermanentPin] [int] NULL,[Dispensary] [nvarchar](50) NULL,[Validity] [nvarchar](50) NULL,[PrevInsNo] [nvarchar](50) NULL,[PrevEmployersCode] [nvarchar](50) NULL,[PrevEmployerName] [varchar](50) NULL,[PrevEmployerAdd1] [nvarchar](50) NULL,[PrevEmployerEmail] [nvarchar](50) NULL,[Dated] [nvarchar](50) NULL,[AssesseeNo] [bigint] NULL,[EmployerCode] [varchar](50) NULL,[AppDate] [nvarchar](20) NULL,[PresentPhone] [nvarchar](20) NULL,[PresentEmail] [nvarchar](50) NULL,[PermanentPhone] [nvarchar](20) NULL,[PermanentEmail] [nvarchar](50) NULL,[PrevPin] [nvarchar](10) NULL)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The four PBAct tables, A to D, are created without keys. On reruns each CREATE fails
        ' silently.
        DBUpdatestring = "Create Table [FormNoA_PBAct] ([AssesseeNo] [bigint] Null,[FY] [nvarchar](10) NULL,[YearEnding] [nvarchar](10) NULL,[GrossProfit] [float] NULL,[DescriptionUnderSec6a] [nvarchar](50) NULL,[DevAllowanceSec6b] [float] NULL,[DirectTaxSec6c] [float] NULL,[FurtherSums] [float] NULL,[TotalSums] [float] NULL,[Surplus] [float] NULL,[AllocableSurplusAmt] [float] NULL)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "CREATE TABLE [dbo].[FormNoB_PBAct]([AssesseeNo] [bigint] NULL,[AccountingYear] [nvarchar](10) NULL,[BonusAmt] [float] NULL,[PayableAmt] [float] NULL,[SetOffAmt] [float] NULL,[TotalSetOn] [float] NULL)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "CREATE TABLE [dbo].[FormNoC_PBAct]([AssesseeNo] [bigint] NULL,[YearEnding] [nvarchar](50) NULL,[FY] [nvarchar](10) NULL,[EmpName] [varchar](50) NULL,[FatherName] [varchar](50) NULL,[YrAgeComplete] [bit] NULL,[Designation] [varchar](50) NULL,[DaysWorked] [int] NULL,[TotalSalary] [float] NULL,[BonusPayableAmt] [float] NULL,[PujaBonus] [float] NULL,[InterimBonus] [float] NULL,[IncomeTaxAmt] [float] NULL,[LossAmtDeduction] [float] NULL,[TotalSumDeducted] [float] NULL,[NetAmtPayable] [float] NULL,[AmtPaidActual] [float] NULL,[AmtPaidDt] [varchar](10) NULL,[WorkingDays] [int] NULL)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "CREATE TABLE [dbo].[FormNoD_PBAct]([AssesseeNo] [nchar](10) NULL,[FY] [varchar](10) NULL,[TotalBonusPaid] [float] NULL,[Settlement] [varchar](50) NULL,[BonusPercentage] [float] NULL,[TotalBonusActual] [float] NULL,[PaymentDt] [nvarchar](10) NULL,[NonPaymentReason] [varchar](50) NULL,[Remarks] [varchar](50) NULL,[EmpNo] [int] NULL,[BonusEmpNo] [int] NULL,[IndustryNature] [varchar](50) NULL)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The attendance ID is free text and separate from EmployeeID. The flag added next to
        ' Deductor Option Details selects whether EmployeeID is used in its place.
        DBUpdatestring = "Alter Table [EmployeeInfo] Add [EmployeeAttendanceID] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [UseEmployeeIDasEmpAttendanceID] [bit] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [DeductorInfo] Add [NatureOfWork] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' These three overtime rates correspond to the three overtime-hour columns added later to
        ' Employee Attaindence Register.
        DBUpdatestring = "Alter Table [Employee Overtime Details] Add [HolidayRate] [float] Null,[WeekdayOffRate] [float] Null,[HolidayWeekDayOnSameDayRate] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        Dim daAttCode As New System.Data.SqlClient.SqlDataAdapter
        Dim dsAttCode As New DataSet
        Dim dtAttCode As New DataTable
        Dim dtNewAttCode As New DataTable
        Dim i As Integer

        ' Every AttendanceCode row is loaded, so the adapter's SELECT command can later feed the
        ' command builder.
        strSQL = "Select * From [AttendanceCode]"
        daAttCode = New System.Data.SqlClient.SqlDataAdapter(strSQL, cnTpForms)
        daAttCode.Fill(dsAttCode, "AttCode")
        ' The distinct deductor list is built before any row is added, so the rows added in the
        ' loop never feed back into it.
        dtNewAttCode = dsAttCode.Tables(0).DefaultView.ToTable(True, "DeductorAssesseeNo")
        dtAttCode = dsAttCode.Tables(0)
        Dim drNew As DataRow
        For i = 0 To dtNewAttCode.Rows.Count - 1
            ' The Select filter finds whether this deductor already has code 16. The WH row is
            ' added only when there is none, so reruns add no duplicates. For example, if
            ' deductors 101 and 102 exist and only 101 has code 16, one row is added, for 102. An
            ' empty AttendanceCode table adds nothing.
            If dsAttCode.Tables(0).Select("AttCodeID=" & 16 & " And DeductorAssesseeNo=" & dtNewAttCode.Rows(i)(0).ToString & "").Length = 0 Then
                drNew = dtAttCode.NewRow
                drNew("DeductorAssesseeNo") = dtNewAttCode.Rows(i)(0)
                drNew("AttCodeID") = 16
                drNew("AttCodeType") = "Weekday & Holiday on Same day"
                drNew("AttCode") = "WH"
                ' The colour is stored as the signed ARGB integer in text. Alpha is 255, so 164,
                ' 164, 213 becomes "-5987115".
                drNew("AttCodeColor") = Color.FromArgb(164, 164, 213).ToArgb.ToString
                drNew("Description") = ""
                drNew("MarkForRequest") = 0
                dtAttCode.Rows.Add(drNew)
            End If
        Next
        Dim cmBuilderAttCode As New SqlClient.SqlCommandBuilder
        ' The builder derives an INSERT command from the adapter's Select * query. Only the rows
        ' added in the loop are in the Added state, so inserts are the only commands Update needs.
        cmBuilderAttCode = New SqlClient.SqlCommandBuilder(daAttCode)
        ' The Added rows are written back as INSERTs. Loaded rows that were not changed produce no
        ' command.
        daAttCode.Update(dsAttCode, "AttCode")

        DBUpdatestring = "Alter Table [Employee Overtime Details] Add [MinOTHrs] [int] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [UseHourlyBasisManualAttendanceRegister] [bit] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Full-day and half-day hour thresholds are added to the manual attendance codes. They go
        ' with the hourly-basis register flag added just above.
        DBUpdatestring = "Alter Table [ManualAttendanceCodes] Add [FullDayWorkingHrs] [float] Null , [HalfDayWorkingHrs] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Altering a column to the type it already has succeeds, so unlike the ADD statements this
        ' one runs again on every rerun.
        DBUpdatestring = "Alter Table [ManualAttendanceCodes] Alter Column [AttendanceParameter] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' WorkingHr and ExtraWorkingHr share one ALTER, while ActualWorkingHrs below is a separate
        ' statement. An existing ActualWorkingHrs therefore does not block the first two.
        DBUpdatestring = "Alter Table [Manual Daily Attendance] Add [WorkingHr] [float] Null ,[ExtraWorkingHr] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Manual Daily Attendance] Add [ActualWorkingHrs] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Previous Employement Details] Add [ReasonForLeavingTheService] [nvarchar] (MAX) Null "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The training table has no key, and on reruns the CREATE fails silently.
        DBUpdatestring = "Create Table [Employee Training Details] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[TrainingPeriod] [nvarchar] (50) Null,[Institute] [nvarchar] (50) Null,[NatureOfTraining] [nvarchar] (Max) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Monthly Salary Details] Add [AdvanceMonth] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Each row ties a branch, department, level and shift to its hour count and to the day
        ' count it stands for. It also carries a flag for whether hourly calculation applies.
        DBUpdatestring = "Create Table [Shift Hour Day Bifurcation] ([DeductorAssesseeNo] [bigint] Null,[Branch] [nvarchar] (50) Null,[Department] [nvarchar] (50) Null,[Level] [nvarchar] (50) Null,[ShiftID] [bigint] Null,[NoOfHR] [int] Null,[NoOfDaysToConsider] [float] Null,[HourlyCalculationApplicable] [bit] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [IgnoreFractionalPartofWorkingHr] [bit] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Daily Attendance Register] Add [AttendanceDays] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Holiday, weekday-off and combined overtime hours are added together. They line up with
        ' the three rates added to Employee Overtime Details.
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [HolidayOTHr] [float] Null,[WeekdayOffOTHr] [Float] Null,[WeekDayCumHolidayOTHr] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [RoundAllowances] [bit] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The column name contains two spaces between Account and Number. Any query must match
        ' that name exactly.
        DBUpdatestring = "Alter Table [Monthly Salary Details] Add [Account  Number] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [User Permissions] ([DeductorAssesseeNo] [bigint] Null,[AccessLevel] [nvarchar] (50) Null,[UserID] [nvarchar] (50) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Select Column_name 'Column Name',Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='EmployeeInfo' And Column_name='PaymentType'"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' As with PTWEF, the column check makes the backfill below run only once.
        If DBUpdateCommand.ExecuteScalar Is Nothing Then
            DBUpdatestring = "Alter Table [EmployeeInfo] Add [PaymentType] [smallint]  Null "
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()

            ' The backfill gives every existing employee PaymentType 0. Employees added afterwards
            ' get whatever the inserting code supplies, or null.
            DBUpdatestring = "Update [EmployeeInfo] Set PaymentType=0 "
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If

        ' This looks in sys.objects for the constraint named PK_Weekly Payment Details. When the
        ' query finds no row, the table either does not exist or exists without that key.
        DBUpdatestring = "SELECT OBJECT_NAME(OBJECT_ID) AS NameofConstraint,SCHEMA_NAME(schema_id) AS SchemaName,OBJECT_NAME(parent_object_id) AS TableName,type_desc AS ConstraintType FROM sys.objects WHERE OBJECT_NAME(OBJECT_ID)='PK_Weekly Payment Details' And  type_desc LIKE '%CONSTRAINT'"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        If DBUpdateCommand.ExecuteScalar Is Nothing Then
            ' The drop runs only when the key is absent, and it removes any rows in a keyless
            ' table. If the table does not exist at all, the drop fails and the error is ignored.
            DBUpdatestring = "Drop Table [Weekly Payment Details]"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If

        ' The table is recreated with a composite primary key of deductor, employee, FY, month and
        ' week number, so each employee has one row per week. If the keyed table was already
        ' present, this CREATE fails harmlessly.
        DBUpdatestring = "CREATE TABLE [dbo].[Weekly Payment Details]( [DeductorAssesseeNo] [bigint] NOT NULL,[EmployeeID] [bigint] NOT NULL,[FY] [nvarchar](10) NOT NULL,[SalMonth] [nvarchar](10) NOT NULL,[WeekNo] [smallint] NOT NULL,[WeekStartFrom] [datetime] NULL,[WeekEndAt] [datetime] NULL,[TotalWorkingDays] [float] NULL,[ActualWorkingDays] [float] NULL,[NoofSHiftWorked] [float] NULL,[UnpaidLeaves] [float] NULL,[ExtraWorkingDays] [float] NULL,[SPLAllowance] [float] NULL,[GrossSalary] [float] NULL,[SPLDeduction] [float] NULL,[PF] [float] NULL,[ESIC] [float] NULL,[PT] [float] NULL, [SalaryAfterDeduction] [float] NULL,[Advance] [float] NULL,[Overtime] [float] NULL,[OvertimeHr] [float] NULL,[SalaryPayable] [float] NULL,CONSTRAINT [PK_Weekly Payment Details] PRIMARY KEY CLUSTERED  ( [DeductorAssesseeNo] ASC, [EmployeeID] ASC,[FY] ASC, [SalMonth] ASC, [WeekNo] Asc )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY] "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Three columns are added together: a flag that shows the special deduction column, plus
        ' the display labels for special deduction and special allowance.
        DBUpdatestring = "Alter Table [Deductor Option For Overtime] Add [ShowSpecialDeductionColumn] [bit] Null,[SpecialDeductionDescription] [nvarchar](50) Null,[SpecialAllowanceDescription] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Allowance Formulae List] Add [FormulaType] [bit] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The table must be created before the ALTER below can add UnitDescrption. On a rerun the
        ' CREATE fails and the ALTER fails too, because the column exists.
        DBUpdatestring = "Create Table [Organisation Working Units] ([DeductorAssesseeNo] [bigint] Null,[WorkingLocationOrUnit] [nvarchar] (50) Null,[ResponsiblePerson] [nvarchar] (75) Null,[Designation] [nvarchar] (50) Null )"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Organisation Working Units] Add [UnitDescrption] [nvarchar] (Max)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Select Column_Name From Information_Schema.Columns Where Table_Name='Employee Attaindence Register' And Column_Name='PresentDays'"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' The existence check makes the PresentDays backfill a one-time computation.
        If DBUpdateCommand.ExecuteScalar Is Nothing Then
            DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [PresentDays] [float] Null"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
            ' Each existing row gets its present days from two columns it already has. For
            ' example, WorhinkDays 26 and TotalLeaves 2 give PresentDays 24. If either value is
            ' null, the result is null.
            DBUpdatestring = "Update [Employee Attaindence Register] Set PresentDays=WorhinkDays-TotalLeaves"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If

        DBUpdatestring = "Alter Table [EmployeeInfo] Add [DoNotComputePT] [bit] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' ArrearMonth and ArrearPaidMonth hold up to 8 characters. ArrearFY holds 10, but
        ' ArrearPaidFY holds only 8.
        DBUpdatestring = "Create Table [Employee Arrears Details] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[ArrearMonth] [nvarchar] (8) Null,[ArrearFY] [nvarchar] (10) Null,[ArrearPaidMonth] [nvarchar] (8) Null,[ArrearPaidFY] [nvarchar] (8) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The special deduction gets its own column in the attendance register, while Monthly
        ' Salary Details receives a separate AdditionalFixDeduction column.
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [SpecialDeduction] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Monthly Salary Details] Add [AdditionalFixDeduction] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Update Table

        DBUpdatestring = "Delete From [DatabaseVersion] "
        ' All three statements run as one batch on one command. Every existing row is deleted,
        ' then two rows are inserted, both stamped '9.5.0' with major 9 and minor 5. The database
        ' is marked 9.5.0 only after every earlier step has been attempted, whether or not each
        ' one succeeded.
        DBUpdatestring += vbNewLine & "Insert Into [DatabaseVersion] Values ('9.5.0',9,5,'TaxPro EnterPrize')"
        DBUpdatestring += vbNewLine & "Insert Into [DatabaseVersion] Values ('9.5.0',9,5,'TaxPro Payroll')"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub


#End Region

End Module
