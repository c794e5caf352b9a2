' Upgrades the database schema by running a fixed sequence of SQL Server statements over the
' connection cnTpForms. Each step reuses the module-level DBUpdatestring and DBUpdateCommand. The
' first part runs under On Error Resume Next, so a step that fails, for example because its table
' or column already exists, is skipped and the run goes on. That part also copies PF flags once
' into a new column and runs an external script file. The second part switches to a jump-to-label
' handler, builds a wide Monthly Salary Details table with one float column per salary or
' deduction head, and pivots each row of Employee Monthly Salary Details into it. Unless an error
' escapes to the caller, the method ends by replacing the single DatabaseVersion row, with
' different Major and Minor values depending on whether the wide table already existed.
Imports System.Data.SqlClient
Imports System.IO
Partial Module DBPatches

    Public Sub UpdateDataBaseFrom830To831()
        ' From here until the handler switch further down, VB continues with the next statement
        ' after any error. An existing table or column, or any statement the server rejects, is
        ' therefore skipped silently. That lets the method run again over a partly upgraded
        ' database. Err is never checked in this stretch, so nothing records which steps actually
        ' took effect.
        On Error Resume Next
        ' The clustered primary key on DeductorAssesseeNo, HName and FY lets a holiday name appear
        ' only once per deductor per FY value. A second insert with the same three values is
        ' rejected by the server.
        DBUpdatestring = "Create Table [HoliDayMaster] ([DeductorAssesseeNo] [bigint] Not Null," & _
                        "[HName] [nvarchar] (150) Not Null,[HDate] [smalldatetime] Null,[FY] [nvarchar] (10) Not Null  CONSTRAINT [PK_HolDayMaster] " & _
                        "PRIMARY KEY CLUSTERED  ( [DeductorAssesseeNo] Asc, [HName] Asc, [FY] Asc) WITH " & _
                        "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, " & _
                        "ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        ' cnTpForms is used as given and must already be open. DBUpdatestring and DBUpdateCommand
        ' are declared outside this method and are overwritten by every step, so no state passes
        ' from one step to the next except what is now in the database.
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        ' A CommandTimeout of 0 makes ADO.NET wait without limit, so a long DDL step on a large
        ' table blocks here instead of timing out.
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' In a CREATE TABLE, nvarchar with no length means nvarchar(1) in SQL Server. HPattern
        ' would therefore hold only one character until the Alter Column that follows widens it.
        DBUpdatestring = "Create Table [HoliDayPattern] ([DeductorAssesseeNo] [bigint] Null," & _
                        "[HDay] [nvarchar](50) Null,[HApplicable] [bit] Null,[HPattern] [nvarchar] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' This widens HPattern to 50 characters. It depends on the Create Table above having run
        ' first. When the table already existed with a wider column, the statement simply sets it
        ' to 50 again.
        DBUpdatestring = "Alter Table [HoliDayPattern] Alter Column [HPattern] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' ApprovedOn and ApplicationDate are fixed-width nchar text rather than date types. The
        ' server neither checks them as dates nor sorts them by date, and it pads shorter values
        ' with spaces to 25 and 10 characters.
        DBUpdatestring = "Create Table [LeaveManagement] ([DeductorAssesseeNo] [bigint] Null,[FY] [nvarchar] (10) Null," & _
                        "[EmployeeID] [bigint] Null,[AvblLeaves] [float] Null,[Balance] [float] Null, [LeaveDays] [float] Null,[FromDate] [SmallDateTime] Null," & _
                        "[ToDate] [SmallDateTime] Null,[ReasonOfLeave] [ntext] Null, [ApprovedBy] [nvarchar] (100) Null,[ApprovedOn] [nchar] (25) Null," & _
                        "[ApplicationDate] [nchar] (10) Null,[LeaveType] [nvarchar] (50) Null,[LeaveStatus] [smallint] Null,[LeaveDateRanges] [ntext] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The key covers DeductorAssesseeNo, BranchName, ShiftName and ShiftCode but not ShiftID.
        ' The schema itself therefore does not stop two shifts from sharing a ShiftID, even though
        ' other tables refer to shifts by that column.
        DBUpdatestring = "Create Table [ShiftMaster] ([DeductorAssesseeNo] [bigint] Not Null,[BranchName] [nvarchar] (50) Not Null," & _
                        "[ShiftName] [nvarchar] (100) Not Null,[ShiftCode] [nvarchar] (50) Not Null, [WeekDayOff1] [nvarchar] (25) Null," & _
                        "[WeekDayOff2] [nvarchar](25) Null,[InTime] [smalldatetime] Null,[OutTime] [smalldatetime] Null,[HalfDay] [nvarchar] (25) Null," & _
                        "[HalfDayIn] [smalldatetime] Null, [HalfDayOut] [smalldatetime] Null,[LunchTimeFrom] [smalldatetime] Null,[LunchTimeTo] [smalldatetime] Null,[ShiftColor] [nvarchar] (50) Null," & _
                        "[ShiftID] [bigint] Not Null,  CONSTRAINT [PK_ShiftMaster1] PRIMARY KEY CLUSTERED  ( [DeductorAssesseeNo] Asc, [BranchName] Asc, [ShiftName] Asc, [ShiftCode] Asc) " & _
                        "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, " & _
                        "ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' ShiftRules has no key and no foreign keys. Its ShiftID and HPattern match ShiftMaster
        ' and HoliDayPattern only by column name, so the schema allows duplicate or dangling rule
        ' rows.
        DBUpdatestring = "Create Table [ShiftRules] ([DeductorAssesseeNo] [bigint] Null,[BranchName] [nvarchar] (50) Null," & _
                        " [Department] [nvarchar] (50) Null, [Level] [nvarchar] (50) Null,[ShiftID] [bigint] Null,[HPattern] [nvarchar] (50) Null," & _
                        "[TimeFlexibility] [bit] Null,[HalfDayWorkingHrs] [float] Null, [FullDayWorkingHrs] [float] Null,[GraceTimeIN] [Int] Null,[GraceTimeOut] [int] Null,[CombineGraceApplicable] [bit] Null," & _
                        "[CombineGracePeriod] [int] Null, [FullDayLateMark] [int] Null,[HalfDayLateMark] [int] Null,[PersonalWorkRelaxation] [bit] Null,[TotalRelaxationHrs] [float] Null,[LateEarlyAllowableHrs] [float] Null, [LateEarlyTimes] [int] Null,[ConsiderExtraHour] [bit] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Each EmployeeInfo column is added in its own statement. If one already exists, only that
        ' Alter fails and is skipped, and the columns after it are still added.
        DBUpdatestring = "Alter Table [EmployeeInfo] Add [EmployementType] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EmployeeInfo] Add [RecruitementMedia] [nvarchar] (70) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EmployeeInfo] Add [ContractorName] [nvarchar] (70) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EmployeeInfo] Add [ContractorCommission] [float]  Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Both columns are added in one ALTER. If either already exists, the whole statement fails
        ' and neither is added, unlike the one-column-per-statement steps above.
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [OvertimrHrs] [float] Null,[Commission] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The key on DeductorAssesseeNo, BankName and BranchName allows one row per bank branch
        ' per deductor. The widths 7, 9 and 11 cap the three code columns, and the server rejects
        ' longer values on insert.
        DBUpdatestring = "CREATE TABLE [dbo].[BankMaster]([DeductorAssesseeNo] [bigint] NOT NULL," & _
                        "[BankName] [nvarchar](200) NOT NULL,[BranchName] [nvarchar](200) NOT NULL, [BSRCode] [nvarchar](7) NULL, [MICRCode] [nvarchar](9) NULL,[ECS] [bit] NULL,[IFSC] [nvarchar](11) NULL,CONSTRAINT [PK_Bank_Master] PRIMARY KEY CLUSTERED ( [DeductorAssesseeNo] ASC,[BankName] ASC, [BranchName](Asc))WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' This table has no key, so the same agency can be stored more than once for a deductor.
        DBUpdatestring = "Create Table [RecruitementAgencyDetails] ([DeductorAssesseeNo] [bigint] Null, [RGroup] [nvarchar] (25) Null," & _
                        "[Name] [nvarchar] (100) Null,[Addr1] [nvarchar] (50) Null, [Addr2] [nvarchar] (50) Null,[Addr3] [nvarchar] (50) Null,[City] [nvarchar] (50) Null,[District] [nvarchar] (50) Null, [State] [nvarchar] (50) Null,[PinCode] [nvarchar] (7) Null,[Email] [nvarchar] (50) Null,[CellNo] [nvarchar] (25) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' RotationMaster and RotationDetails are related only through RotationID values. Neither
        ' table declares a key, so matching rows is left to the queries that read them.
        DBUpdatestring = "Create Table [RotationMaster] ([DeductorAssesseeNo] [bigint] Not Null,[RotationID] [bigint] Not Null," & _
                        "[PatternName] [nvarchar] (70) Not Null,[RotationType] [smallint] Null,[RotationPeriod] [smallint] Null,[NoOfShift] [int] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [RotationDetails] ([DeductorAssesseeNo] [bigint] Null,[RotationID] [bigint] Null," & _
                        " [FY] [nvarchar]  (10) Null,[Branch] [nvarchar] (70) Null, [ShiftID] [Bigint] Null,[FomDate] [datetime] Null,[ToDate] [datetime] Null,[SrNo] [int] Null)"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' EmployeeShiftDetails is created with five columns here and gains CurrentShift, ShiftCode
        ' and ShiftID in a later Alter. The Create must run before that Alter within the same
        ' pass.
        DBUpdatestring = "Create Table [EmployeeShiftDetails] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[FY] [nvarchar] (20) Null," & _
                        "[RotationID] [bigint] Null,[RDate] [datetime] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [GroupDetails] ([GroupName] [nvarchar] (100) Null,[Addr1] [nvarchar] (50) Null,[Addr2] [nvarchar] (50) Null,[Addr3] [nvarchar] (50) Null,[City] [nvarchar] (50) Null,[District] [nvarchar] (50) Null, [State] [nvarchar] (50) Null,[Pin] [nvarchar] (7) Null,[eMail] [nvarchar] (100) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Unlike most tables in this method, GroupDirectorDetails has no DeductorAssesseeNo
        ' column, so its rows are not separated per deductor.
        DBUpdatestring = "Create Table [GroupDirectorDetails] ([DirectorName] [nvarchar] (100) Null,[Designation] [nvarchar] (70) Null,[ContactNo] [nvarchar] (25) Null,[Addr1] [nvarchar] (50) Null,[Addr2] [nvarchar] (50) Null,[Addr3] [nvarchar] (50) Null, [City] [nvarchar] (50) Null,[District] [nvarchar] (50) Null,[State] [nvarchar] (50) Null,[Pin] [nvarchar] (7) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The column is plain nvarchar(20), so whatever is written to it is stored and returned
        ' exactly as given.
        DBUpdatestring = "Alter Table [EmployeeInfo] Add [AttendancePassword] [nvarchar] (20) Null "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [EmpAttendancePwd] [bit] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Pay Scale Range] Add [IncrementSlab] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' SQL Server adds this primary key only if DeductorAssesseeNo, PayRange and AllName are
        ' declared NOT NULL and the existing rows are already unique on them. Otherwise the
        ' statement fails, is skipped, and the table keeps no key.
        DBUpdatestring = "Alter Table [Pay Scale Range] Add Constraint PK_PAYSCALSE Primary Key (DeductorAssesseeNo,PayRange,AllName)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' AllFormula uses ntext, which cannot be compared with = or used in ORDER BY. Any lookup
        ' by formula text has to convert it first.
        DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [AllFormula] [ntext] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [AllPer] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' AttCodeID is NOT NULL but no key is declared, so the server enforces neither uniqueness
        ' nor a link to AttCode.
        DBUpdatestring = "Create Table [AttendanceCode] ([DeductorAssesseeNo] [bigint] Not Null,[AttCodeID] [bigint] Not Null,[AttCodeType] [nvarchar] (70) Null,[AttCode] [nvarchar] (5) Null,[AttCodeColor] [nvarchar] (50) Null,[Description] [ntext] Null,[MarkForRequest] [bit] NULL)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [HoliDayPattern] Add [OptionalHoliDay] [bit] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' MonthStartFrom, MonthEndAT and MonthOF are added together. If any one of them already
        ' exists, none of the three is added.
        DBUpdatestring = "Alter Table [Deductor FY Range Info] Add [MonthStartFrom] [nvarchar] (2) Null,[MonthEndAT] [nvarchar] (10) Null,[MonthOF] [smallint] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' PaymentDate is two characters of text, so it holds a short day value rather than a full
        ' date.
        DBUpdatestring = "Alter Table [EmployeeInfo] Add [PaymentDate] [nvarchar] (2) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' PaymentMade and InstrumentDetails are added here to the per-head salary table. The pivot
        ' further down copies both into the wide table.
        DBUpdatestring = "Alter Table [Employee Monthly Salary Details] Add [PaymentMade] [bit] Null,[InstrumentDetails] [ntext] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Report Monthly Salary Details] Add [YtoDFig] [float] Null,[YtoDDeduction] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [RetiermentAge] [int] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' This extends the EmployeeShiftDetails table created earlier in the method. If any of the
        ' three columns already exists, the whole statement is skipped.
        DBUpdatestring = "Alter Table [EmployeeShiftDetails] Add [CurrentShift] [int] Null,[ShiftCode] [nvarchar] (50) Null,[ShiftID] [bigint] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor FY Range Info] Add [WeekStartFrom] [nvarchar] (20) Null,[WeekEndAt] [nvarchar] (20) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' RetirementAge here is two-character text, while Deductor Option Details gets an int
        ' RetiermentAge. Comparing the two requires a conversion.
        DBUpdatestring = "Alter Table [EmployeeInfo] Add [WorkingAT] [nvarchar] (50) Null , [RetirementAge] [nvarchar] (2) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Employee Request] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null, [RequestID] [bigint] Null,[RequestTypeID] [bigint] Null,[LeaveType] [navarchar] (50) Null,[NoOfDay] [int] Null, [DateFrom] [Datetime] Null,[DateTo] [datetime] Null,[InTime] [datetime] Null,[OutTime] [datetime] Null,[Remark] [ntext] Null, [Responsibility] [ntext] Null,[ExtraWorkDate] [datetime] Null,[COffLeave] [datetime] Null,[RequestDate] [datetime] Null,[OptionalHoliday] [Ntext] Null, [ApproveStatus] [smallint] Null,[ApproveON] [smalldatetime] Null,[ApproveBY] [ntext] Null,[ApprovalRemark] [ntext] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' ThoughtsID is nullable and has no key, so the schema does not give a thought a unique
        ' identifier.
        DBUpdatestring = "Create Table [Thoughts Collection] ([ThoughtsID] [bigint] Null,[DeductorAssesseeNo] [bigint] Null,[DateForThoughts] [smalldatetime] Null,[ThoughtsDescription] [ntext] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' AttendanceStatus holds at most three characters, and ReasonIfAny is capped at 100.
        DBUpdatestring = "Create Table [Daily Attendance] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[AttendanceDate][datetime] Null,[AttendanceStatus] [nvarchar] (3) Null,[AttendanceTime] [datetime] Null,[ReasonIfAny] [nvarchar] (100) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Configure Attendance Manager] ([DeductorAssesseeNo] [bigint] Null,[CompanyHeader] [nvarchar] (100) Null,[FontName] [nvarchar] (100) Null,[FontSize] [float] Null,[FontStyle] [nvarchar] (50) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Company Event Details and Company Event Photo Gallery are linked only by the EventID
        ' value. In the gallery, PictureID is NOT NULL and EventPicture holds the raw image bytes.
        DBUpdatestring = "Create Table [Company Event Details] ([EventID] [bigint] Null,[DeductorAssesseeNo] [bigint] Null,[EventDate] [smalldatetime] Null,[EventHeading] [nvarchar] (100) Null,[EventFontName] [nvarchar] (100) Null,[EventFontSize] [float] Null,[EventFontStyle] [nvarchar] (50) Null,[DisplayEvent] [bit] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Company Event Photo Gallery] ([DeductorAssesseeNo] [bigint] Null,[EventID] [bigint] Null,[EventPicture] [image] Null,[PictureID] [bigint] Not Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The register's columns repeat names used in ShiftMaster and ShiftRules, such as
        ' WeekDayOff1, HalfDay, GraceTimeIN and HPattern. That lets one row hold a day's punches
        ' next to those settings without a join. ShiftID here is smallint, while ShiftMaster uses
        ' bigint.
        DBUpdatestring = "Create Table [Daily Attendance Register] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[Branch] [nvarchar] (100) Null,[Department] [nvarchar] (70) Null," & _
                        " [ShiftName] [nvarchar] (50) Null,[EmpCode] [nvarchar] (50) Null,[EmpName] [nvarchar] (100) Null,[AttendanceDate] [datetime] Null,[InTime] [datetime] Null,[OutTime] [datetime] Null,[NoHrLate] [float] Null, [NoHrEarlyGoing] [float] Null,[LateCount] [smallint] Null,[EarlyCount] [smallint] Null,[TotalWorkinhHr] [float] Null,[ExtraWorkingHr] [float] Null,[AttendanceStatus] [nvarchar] (50) Null,[ApproveReqCode] [nvarchar] (50) Null," & _
                        " [WeekDayOff1] [nvarchar] (20) Null,[WeekDayOff2] [nvarchar] (20) Null,[ShiftIN][datetime] Null,[ShiftOut] [datetime] Null,[HalfDay] [nvarchar] (20) Null,[HalfDayIN] [datetime] Null,[HalfDayOut] [datetime] Null,[HPattern] [nvarchar] (50) Null," & _
                        " [TimeFlexibility] [bit] Null,[HalfDayWorkingHr] [float] Null,[FullDayWorkingHr] [float] Null,[GraceTimeIN] [int] Null,[GraceTimeOut] [int] Null,[CombineGraceApplicable] [bit] Null,[CombineGracePeriod] [int] Null," & _
                         "[BreakStart] [datetime] Null,[BreakEnd] [datetime] Null," & _
                        " [ConsiderExtraWorkingHr] [Bit] Null,[DelayInTime] [float] Null,[RotationID] [bigint] Null,[RotationDate] [datetime] Null,[CurrentShiftSrNo] [smallint] Null,[Category] [nvarchar] (50) Null,[ShiftID] [smallint] Null,[ModifiedBy] [nvarchar] (50) Null," & _
                        "[AttendanceCodeID] [smallint] Null, [RequestID] [smallint] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Option Details] Add [AllClubbingOfLeave] [bit] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Employee Message Management] ([DeductorAssesseeNo] [bigint] Null,[FromEmployeeID] [bigint] Null,[MessageDate] [datetime] Null, [ToEmployeeID] [bigint] NUll,[MessageText] [ntext] Null,[ReadFlag] [bit] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' One row per deductor and RowID records whether that row is hidden. No key prevents
        ' duplicate rows for the same pair.
        DBUpdatestring = "Create Table [Customize Monthly Attendance] ([DeductorAssesseeNo] [bigint] Null,[HideColumn] [Bit] Null,[RowID] [smallint] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' This runs before the Create Table for Monthly Salary Details further down. It only adds
        ' Wages where that table already exists, and on a database without it the step fails and
        ' is skipped.
        DBUpdatestring = "Alter Table [Monthly Salary Details] Add [Wages] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' Adding an IDENTITY(1,1) column to a table that already has rows numbers those rows from
        ' 1 upward in steps of 1. New rows then get the next value automatically.
        DBUpdatestring = "Alter Table [Employee Message Management] Add [MessageID] [bigint] Not Null Identity (1,1)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' AttCode is nchar(10), so stored codes are space-padded to ten characters when read back.
        DBUpdatestring = "Create Table [Manual Daily Attendance] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[AttendanceDate] [datetime] Null,[AttCode] [nchar] (10) Null,[AttCodeID] [smallint] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' LDate is stored as ten-character text rather than as a date type.
        DBUpdatestring = "Alter Table [Employee Loan Intstallment details] Add [LDate] [nchar] (10) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EnterPrize Customised Items] Add [ItemCode] [nvarchar] (5) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Department Info] Add [DeptCode] [nvarchar] (5) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [GroupDetails] Add [GroupCode] [nvarchar] (5) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EmployeeInfo] Add [NamePrefix] [nvarchar] (5) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' HoliDayPattern already gets HPattern from its Create Table above. This Add raises a
        ' duplicate-column error that is skipped, and it only takes effect where the table exists
        ' without that column.
        DBUpdatestring = "Alter Table [HoliDayPattern] Add [HPattern] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' INFORMATION_SCHEMA.COLUMNS is checked for PFApplicable so that the backfill below runs
        ' only on the pass that creates the column. On later runs the query returns a row and the
        ' whole block is skipped.
        DBUpdatestring = "Select  Column_name 'ColName' From INFORMATION_SCHEMA.COLUMNS Where  Table_name ='Deductor Salary Structure' And Column_name='PFApplicable'"
        sqlCmdTPForms = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        ' ExecuteScalar returns Nothing when the query finds no row, which is how a missing column
        ' is detected here.
        If sqlCmdTPForms.ExecuteScalar() Is Nothing Then

            ' The new bit column starts as NULL for every existing row. The loop below then fills
            ' it from Deductor PF Status.
            DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [PFApplicable] [bit] Null"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()

            Dim DaPFHeadName As New SqlClient.SqlDataAdapter
            Dim DsPFHeadName As New DataSet
            Dim i As Integer
            ' Every row of Deductor PF Status is read into memory at once. Its PFTick,
            ' DeductorAssesseeNo, FY and SalaryHead values drive one UPDATE per row.
            strSQL = "Select * From [Deductor PF Status]"
            DaPFHeadName = New SqlClient.SqlDataAdapter(strSQL, cnTpForms)
            DaPFHeadName.Fill(DsPFHeadName, "PFHeads")
            ' For each PF status row, the matching salary structure rows get PFApplicable. When
            ' several status rows map to the same assessee, year and head, the last one read wins.
            For i = 0 To DsPFHeadName.Tables(0).Rows.Count - 1
                strSQL = "Update [Deductor Salary Structure] " & _
                            "Set PFApplicable=@PFApplicable Where " & _
                            " AssesseeNo=@AssesseeNo" & _
                            " And FinancialYear=@FinancialYear And SalaryDetails=@SalaryDetails"

                sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
                ' A NULL PFTick becomes 0, so a PF row with no tick marks the matching salary
                ' heads as not PF-applicable rather than leaving them NULL.
                sqlCmdTPForms.Parameters.AddWithValue("@PFApplicable", IIf(IsDBNull(DsPFHeadName.Tables(0).Rows(i)("PFTick")), 0, DsPFHeadName.Tables(0).Rows(i)("PFTick")))
                sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", DsPFHeadName.Tables(0).Rows(i)("DeductorAssesseeNo"))
                ' Only the first four characters of FY are compared with FinancialYear. A
                ' seven-character FY value thus matches rows whose FinancialYear holds just its
                ' leading four characters.
                sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Left(DsPFHeadName.Tables(0).Rows(i)("FY"), 4))
                ' A NULL SalaryHead becomes an empty string, which matches only salary structure
                ' rows whose SalaryDetails is itself empty.
                sqlCmdTPForms.Parameters.AddWithValue("@SalaryDetails", IIf(IsDBNull(DsPFHeadName.Tables(0).Rows(i)("SalaryHead")), "", DsPFHeadName.Tables(0).Rows(i)("SalaryHead")))

                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()

            Next i
        End If


        ' SequenceNo lets several highlight rows for one EventID be kept in order. No key enforces
        ' that order or its uniqueness.
        DBUpdatestring = "Create Table [Events Hilights] ([DeductorAssesseeNo] [bigint] Null,[EventID] [bigint] Null,[SequenceNo] [int] Null,[EventHilights] [ntext] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' nvarchar(MAX) columns hold long text but, unlike ntext, still support normal string
        ' comparison.
        DBUpdatestring = "Alter Table [EmployeeInfo] Add [WorkProfile] [nvarchar] (MAX) Null,[ProjectWork] [nvarchar] (MAX) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        Dim scriptReader As StreamReader
        Dim fileReader As String
        ' The script is read whole from TPSVT.sql in the application's startup folder. If the file
        ' is absent or cannot be read, the statements that follow fail and are skipped under the
        ' current error mode.
        scriptReader = File.OpenText(Application.StartupPath & "\TPSVT.sql")
        fileReader = scriptReader.ReadToEnd()
        scriptReader.Close()
        ' GO is a batch separator understood by client tools, not by SQL Server, so a SqlCommand
        ' cannot send it. Each line-break-plus-GO is replaced with a semicolon, matched
        ' case-insensitively, so the whole file goes to the server as a single batch.
        fileReader = Replace(fileReader, vbCrLf & "GO", ";", Compare:=CompareMethod.Text)
        ' The entire script runs as one command. If the server rejects the batch, none of it runs,
        ' and the error is skipped like any other step here.
        DBUpdateCommand = New SqlClient.SqlCommand(fileReader, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' AttCodeID here is smallint, while AttendanceCode.AttCodeID is bigint. Joins between the
        ' two compare the values after implicit conversion.
        DBUpdatestring = "Create Table [ManualAttendanceCodes] ([DeductorAssesseeNo] [bigint] Null,[AttendanceParameter] [nvarchar] (25) Null," & _
                        "[AttCode] [nvarchar] (5) Null,[AttColor] [nvarchar] (25) Null,[AttCodeID] [smallint] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' DeductorInfo and the branch, sub-branch, class and designation tables each gain a
        ' five-character code column. Each is added in its own statement, so one existing column
        ' does not block the rest.
        DBUpdatestring = "Alter Table [DeductorInfo] Add [DeductorCode] [nvarchar] (5) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Branch Info] Add [BranchCode] [nvarchar] (5) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Sub Branch List] Add [SubbranchCode] [nvarchar] (5) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Class Info] Add [ClassCode] [nvarchar] (5) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Designation Info] Add [DesignationCode] [nvarchar] (5) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' FeatureID is nchar(10), so shorter IDs come back padded with trailing spaces.
        DBUpdatestring = "Create Table [Enterprize Feature Management] ([FeatureID] [nchar] (10) Null,[FeatureDescription] [nvarchar] (MAX) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' From here an error no longer moves to the next line. It jumps to L0, where the error
        ' message decides whether to stop or to go on with the copy.
        On Error GoTo L0
        ' ExecuteScalar returns the first column of the first matching sys.tables row, or Nothing
        ' when no table has that name.
        strSQL = "Select * From sys.Tables where name='Monthly Salary Details'"
        sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        Dim Dai, Dad, DaIncomeDetails, DaDeductionDetails As SqlClient.SqlDataAdapter
        Dim DsIncomeList, DsDeductionList As DataSet
        Dim DsIncomeDetails, DsDeductionDetails As DataSet
        ' IsDBNull(Nothing) is False, so this branch runs whether or not the table exists. The
        ' Create Table inside it decides the outcome: it succeeds on a fresh database, or it
        ' raises the already-exists error that L0 tests for.
        If Not IsDBNull(sqlCmdTPForms.ExecuteScalar()) Then
            Dai = New SqlClient.SqlDataAdapter
            Dad = New SqlClient.SqlDataAdapter
            DaIncomeDetails = New SqlClient.SqlDataAdapter
            DaDeductionDetails = New SqlClient.SqlDataAdapter
            DsIncomeList = New DataSet
            DsDeductionList = New DataSet
            DsIncomeDetails = New DataSet
            DsDeductionDetails = New DataSet
            Dim i As Integer
            ' SQL Server ignores trailing spaces when comparing strings, so <> ' ' also drops
            ' empty and all-space SalaryDetails. Each remaining distinct name becomes one column
            ' of the new table.
            strSQL = "Select  Distinct SalaryDetails From [Deductor Salary Structure] Where SalaryDetails Is Not Null And SalaryDetails <> ' '"
            Dai = New SqlClient.SqlDataAdapter(strSQL, cnTpForms)
            Dai.Fill(DsIncomeList, "IncomeList")
            ' Deduction head names are gathered the same way. Their columns are appended after the
            ' income heads.
            strSQL = "Select Distinct DeductionDetails From [Deductor Salary Structure] Where DeductionDetails Is Not Null And DeductionDetails <> ' '"
            Dad = New SqlClient.SqlDataAdapter(strSQL, cnTpForms)
            Dad.Fill(DsDeductionList, "DeductionList")
            ' These fixed columns hold the named heads and payment details. The per-head float
            ' columns are appended to this string before the closing parenthesis is added.
            DBUpdatestring = "Create Table [Monthly Salary Details] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null," & _
                            " [FY] [nvarchar] (20) Null,[SalMonth] [nvarchar] (20) Null,[PaymentMode] [nvarchar] (50) Null,[PaymentDate] [nchar] (10) Null," & _
                            " [MonthID] [int] Null,[SalarySlipEmailStatus] [smallint] Null,[LoanInstallmentMonth] [nvarchar] (50) Null,[PaymentMade] [bit] Null," & _
                            " [InstrumentDetails] [nvarchar] (Max) Null,[PF] [float] Null,[NetSalary] [float] Null,[TAX] [float] Null,[GrossSalary] [float] Null," & _
                            " [ESIC] [float] Null,[WorkingDays] [float] Null,[Advance] [float] Null,[Surcharge] [Float] Null,[TDS] [float] Null,[HousingLoanInterest] [float] Null," & _
                            " [VPF] [Float] Null,[SalaryPayable] [float] Null,[SpecialCommission] [float] Null,[Overtime] [float] Null,[PT] [float] Null,[LoanInstallment] [float] Null," & _
                            " [NoofShift] [float] Null,[ActualWorkingDays] [float] Null,[HousingLoanPrinciple] [float] Null,[SalaryAfterDeduction] [float] Null,[EduCess] [float] Null"

            ' Each head name is wrapped in brackets, with any ] doubled so the name stays one
            ' identifier. For example, head Basic adds ",[Basic] [float] Null", and a head A]B
            ' adds ",[A]]B] [float] Null".
            For i = 0 To DsIncomeList.Tables(0).Rows.Count - 1
                DBUpdatestring = DBUpdatestring + ",[" + Replace(DsIncomeList.Tables(0).Rows(i)(0).ToString(), "]", "]]") + "] [float] Null"
            Next
            For i = 0 To DsDeductionList.Tables(0).Rows.Count - 1
                DBUpdatestring = DBUpdatestring + ",[" + Replace(DsDeductionList.Tables(0).Rows(i)(0).ToString(), "]", "]]") + "] [float] Null"
            Next
            ' The closing parenthesis is added only after every head column, so the CREATE TABLE
            ' runs once with the full column list.
            DBUpdatestring = DBUpdatestring & ")"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        Else
            ' This is reached only when the first sys.tables column of the first row is DBNull. It
            ' skips both the table build and the copy and goes straight to writing the version
            ' row.
            GoTo L1
        End If
' L0 is reached either by falling through after a successful Create or by the error jump. When it
' is entered through an error, that handler stays active for the rest of the method, and any later
' error is raised to the caller instead of returning here.
L0:
        ' The test is on the exact server message text. Any other error, or no error at all,
        ' continues into the data copy below.
        If Err.Description = "There is already an object named 'Monthly Salary Details' in the database." Then
            DBUpdatestring = "Delete From [DatabaseVersion]"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.ExecuteNonQuery()
            ' On this path the wide table already existed, so the copy is skipped. DatabaseVersion
            ' is left with a single row holding Version '8.5.0', Major 5 and Minor 0, and the
            ' method returns.
            DBUpdatestring = "Insert Into [DatabaseVersion] (Version,Major,Minor) Values ('8.5.0',5,0)"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.ExecuteNonQuery()
            Exit Sub
        End If


        ' Every per-head salary row with a deductor, an employee, a non-blank FY and a non-blank
        ' Month is loaded. Each row carries one IncomeHead and its Income.
        strSQL = "Select * From [Employee Monthly Salary Details] Where DeductorAssesseeNo Is Not Null " & _
                    "And EmployeeId Is Not Null And FY<> ' ' And Month Is Not Null And Month <> ' '"
        DaIncomeDetails = New SqlClient.SqlDataAdapter(strSQL, cnTpForms)
        DaIncomeDetails.Fill(DsIncomeDetails, "IncomeDetails")

        Dim ColName As String
        Dim j As Integer
        ' The per-head rows are pivoted into one wide row per deductor, employee, FY and month.
        ' The first head seen for that combination inserts the row, and each later head updates
        ' one column of it. For example, rows for PF 100 and Basic 500 in one month produce one
        ' row with PF=100 and [Basic]=500.
        For j = 0 To DsIncomeDetails.Tables(0).Rows.Count - 1

            ' The lookup uses the same four values the insert below writes, so a row inserted for
            ' one head is found when the next head of the same employee-month comes through.
            strSQL = "Select * From [Monthly Salary Details] Where DeductorAssesseeNo=@DeductorAssesseeNo" & _
            " And  EmployeeID=@EmployeeID" & _
            " And FY=@FY " & _
            " And  SalMonth=@SalMonth"
            sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", DsIncomeDetails.Tables(0).Rows(j)("DeductorAssesseeNo"))
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", DsIncomeDetails.Tables(0).Rows(j)("EmployeeId"))
            ' FY is cut to its first four characters, here and in the update and insert, so the
            ' wide table always stores the short form.
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Left(DsIncomeDetails.Tables(0).Rows(j)("FY"), 4))
            sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", DsIncomeDetails.Tables(0).Rows(j)("Month"))
            sqlCmdTPForms.CommandTimeout = 0
            ' The reader is used only to test whether a matching wide row exists. None of its
            ' columns are read.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.Read = True Then
                ' The reader is closed before the next command runs, because a SqlConnection
                ' without MARS allows only one open data reader, and the UPDATE would otherwise
                ' fail.
                sqlReaderTPForms.Close()
                ' Known head names are mapped to the fixed column names created above. Any other
                ' head falls through to its bracketed name, which matches a column added from the
                ' distinct head lists.
                Select Case DsIncomeDetails.Tables(0).Rows(j)("IncomeHead")
                    Case "PF"
                        ColName = "PF"
                    Case "Net Salary"
                        ColName = "NetSalary"
                    Case "TAX"
                        ColName = "TAX"
                    Case "Gross Salary"
                        ColName = "GrossSalary"
                    Case "ESIC Fund"
                        ColName = "ESIC"
                    ' This literal ends with a space, and Select Case compares it as written, so
                    ' only a head stored with that trailing space maps to WorkingDays.
                    Case "Working Days For The Month "
                        ColName = "WorkingDays"
                    Case "Advance"
                        ColName = "Advance"
                    Case "Surcharge"
                        ColName = "Surcharge"
                    Case "TDS"
                        ColName = "TDS"
                    Case "Housing Loan Interest"
                        ColName = "HousingLoanInterest"
                    Case "VPF"
                        ColName = "VPF"
                    Case "Salary Payable"
                        ColName = "SalaryPayable"
                    Case "Special Commission"
                        ColName = "SpecialCommission"
                    Case "Overtime"
                        ColName = "Overtime"
                    Case "PT"
                        ColName = "PT"
                    Case "Loan Installment"
                        ColName = "LoanInstallment"
                    Case "No. of Shift worked"
                        ColName = "NoofShift"
                    Case "Actual Working Days"
                        ColName = "ActualWorkingDays"
                    Case "Housing Loan Principle"
                        ColName = "HousingLoanPrinciple"
                    Case "Salary After Deduction"
                        ColName = "SalaryAfterDeduction"
                    Case "Education Cess"
                        ColName = "EduCess"
                    Case Else
                        ' The head name is bracketed with ] doubled, matching exactly how the
                        ' column was named when the table was built.
                        ColName = "[" + Replace(DsIncomeDetails.Tables(0).Rows(j)("IncomeHead").ToString(), "]", "]]") + "]"
                End Select
                ' Only the column for this row's head changes, so values written earlier by other
                ' heads of the same employee-month are kept.
                strSQL = "Update [Monthly Salary Details] Set " & ColName & "=@Income" & _
                    " Where " & " DeductorAssesseeNo=@DeductorAssesseeNo" & _
                    " And EmployeeID=@EmployeeID" & _
                    " And FY=@FY And " & _
                    " SalMonth=@SalMonth"

                sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
                ' A NULL Income is written as 0, so every head present in the source ends up with
                ' a number rather than NULL.
                sqlCmdTPForms.Parameters.AddWithValue("@Income", IIf(IsDBNull(DsIncomeDetails.Tables(0).Rows(j)("Income")), 0, DsIncomeDetails.Tables(0).Rows(j)("Income")))
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", DsIncomeDetails.Tables(0).Rows(j)("DeductorAssesseeNo"))
                sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", DsIncomeDetails.Tables(0).Rows(j)("EmployeeId"))
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Left(DsIncomeDetails.Tables(0).Rows(j)("FY"), 4))
                sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", DsIncomeDetails.Tables(0).Rows(j)("Month"))
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()

            Else
                ' No wide row exists yet for this employee-month. The reader is closed before the
                ' INSERT for the same single-reader reason.
                sqlReaderTPForms.Close()
                ' This is the same head-to-column mapping as in the update branch. A change to one
                ' mapping must be made in both.
                Select Case DsIncomeDetails.Tables(0).Rows(j)("IncomeHead")
                    Case "PF"
                        ColName = "PF"
                    Case "Net Salary"
                        ColName = "NetSalary"
                    Case "TAX"
                        ColName = "TAX"
                    Case "Gross Salary"
                        ColName = "GrossSalary"
                    Case "ESIC Fund"
                        ColName = "ESIC"
                    Case "Working Days For The Month "
                        ColName = "WorkingDays"
                    Case "Advance"
                        ColName = "Advance"
                    Case "Surcharge"
                        ColName = "Surcharge"
                    Case "TDS"
                        ColName = "TDS"
                    Case "Housing Loan Interest"
                        ColName = "HousingLoanInterest"
                    Case "VPF"
                        ColName = "VPF"
                    Case "Salary Payable"
                        ColName = "SalaryPayable"
                    Case "Special Commission"
                        ColName = "SpecialCommission"
                    Case "Overtime"
                        ColName = "Overtime"
                    Case "PT"
                        ColName = "PT"
                    Case "Loan Installment"
                        ColName = "LoanInstallment"
                    Case "No. of Shift worked"
                        ColName = "NoofShift"
                    Case "Actual Working Days"
                        ColName = "ActualWorkingDays"
                    Case "Housing Loan Principle"
                        ColName = "HousingLoanPrinciple"
                    Case "Salary After Deduction"
                        ColName = "SalaryAfterDeduction"
                    Case "Education Cess"
                        ColName = "EduCess"
                    Case Else
                        ColName = "[" + Replace(DsIncomeDetails.Tables(0).Rows(j)("IncomeHead").ToString(), "]", "]]") + "]"
                End Select
                ' The inserted row carries the payment details from the first head row seen for
                ' that employee-month. SalarySlipEmailStatus is fixed at 0, and only this head's
                ' column gets a value, while the other head columns stay NULL until later rows
                ' update them.
                strSQL = "Insert Into [Monthly Salary Details] (DeductorAssesseeNo,EmployeeID,FY,SalMonth,PaymentMode,PaymentDate,MonthID," & _
                "SalarySlipEmailStatus,LoanInstallmentMonth,PaymentMade,InstrumentDetails," & ColName & ")" & _
                " Values (@DeductorAssesseeNo,@EmployeeID,@FY," & _
                " @SalMonth,@PaymentMode," & _
                "@PaymentDate," & _
                " @MonthID,0,@LoanInstallmentMonth," & _
                " @PaymentMade,@InstrumentDetails,@Income)"
                sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", DsIncomeDetails.Tables(0).Rows(j)("DeductorAssesseeNo"))
                sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", DsIncomeDetails.Tables(0).Rows(j)("EmployeeId"))
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Left(DsIncomeDetails.Tables(0).Rows(j)("FY"), 4))
                sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", DsIncomeDetails.Tables(0).Rows(j)("Month"))
                sqlCmdTPForms.Parameters.AddWithValue("@PaymentMode", IIf(IsDBNull(DsIncomeDetails.Tables(0).Rows(j)("PaymentMode")), "", DsIncomeDetails.Tables(0).Rows(j)("PaymentMode")))
                sqlCmdTPForms.Parameters.AddWithValue("@PaymentDate", IIf(IsDBNull(DsIncomeDetails.Tables(0).Rows(j)("PaymentDate")), "", DsIncomeDetails.Tables(0).Rows(j)("PaymentDate")))
                ' MonthID is passed as read, so a NULL in the source is stored as NULL.
                sqlCmdTPForms.Parameters.AddWithValue("@MonthID", DsIncomeDetails.Tables(0).Rows(j)("MonthID"))
                sqlCmdTPForms.Parameters.AddWithValue("@LoanInstallmentMonth", IIf(IsDBNull(DsIncomeDetails.Tables(0).Rows(j)("LoanInstallmentMonth")), "", DsIncomeDetails.Tables(0).Rows(j)("LoanInstallmentMonth")))
                ' PaymentMade is normalised to 0 or 1: NULL becomes False and then 0, False
                ' becomes 0, and any other value becomes 1.
                sqlCmdTPForms.Parameters.AddWithValue("@PaymentMade", IIf(IIf(IsDBNull(DsIncomeDetails.Tables(0).Rows(j)("PaymentMade")), False, DsIncomeDetails.Tables(0).Rows(j)("PaymentMade")) = False, 0, 1))
                sqlCmdTPForms.Parameters.AddWithValue("@InstrumentDetails", IIf(IsDBNull(DsIncomeDetails.Tables(0).Rows(j)("InstrumentDetails")), "", DsIncomeDetails.Tables(0).Rows(j)("InstrumentDetails")))
                sqlCmdTPForms.Parameters.AddWithValue("@Income", IIf(IsDBNull(DsIncomeDetails.Tables(0).Rows(j)("Income")), 0, DsIncomeDetails.Tables(0).Rows(j)("Income")))
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If
        Next j
' L1 is reached after the copy loop, or directly from the Else above when the table build was
' skipped.
L1:
        ' The old version row is deleted before the insert, so DatabaseVersion keeps exactly one
        ' row.
        DBUpdatestring = "Delete From [DatabaseVersion]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.ExecuteNonQuery()
        ' On this path the version row holds Version '8.5.0', Major 8 and Minor 5. This differs
        ' from the Major 5 and Minor 0 written when the wide table already existed.
        DBUpdatestring = "Insert Into [DatabaseVersion] (Version,Major,Minor) Values ('8.5.0',8,5)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.ExecuteNonQuery()
    End Sub


End Module
