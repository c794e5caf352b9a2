' Brings a SQL Server database reached through the shared connection cnTpForms forward one schema
' step by running a fixed list of table changes, table creations and data updates, then rewrites
' the version table. Each step follows the same pattern with the module-wide DBUpdatestring and
' DBUpdateCommand: the SQL text goes into DBUpdatestring, a new SqlCommand is built on cnTpForms
' with no timeout, and it is executed. Errors are ignored for the whole method, so a step whose
' column or table already exists fails and the next step runs. Because of this the method can run
' again on a database that has already received some or all of it. Only one step checks the
' catalogue first, so that its data backfill happens just once. The version rows are written last,
' whatever the earlier steps did.
Imports System.Data.SqlClient
Partial Module DBPatches


    ''' <summary>
    ''' Takes no arguments and returns nothing, and no error reaches the caller, so the caller
    ''' cannot tell which steps took effect. cnTpForms must already be open. ADO.NET raises on a
    ''' closed connection, and here every such raise is skipped, so the method would finish having
    ''' changed nothing and give no sign of it.
    ''' </summary>
    Public Sub UpdateDataBaseFrom923to924()
        ' From here on, any statement that raises is skipped and execution continues at the next
        ' line. This makes Create Table on an existing table or Add on an existing column
        ' harmless. The same happens for a missing target table or a conversion error: none of
        ' them stops the steps after it.
        On Error Resume Next


        ' nchar(10) is fixed-width. A shorter value such as 'April' is stored padded with five
        ' trailing spaces and is read back padded in .NET, while SQL Server's = comparison ignores
        ' the padding.
        DBUpdatestring = "Alter Table [Form5AKarnataka] Add [PTMonth] [nchar] (10) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        ' A CommandTimeout of 0 lets the command run with no time limit, so a slow ALTER on a
        ' large table is not cut off; every step below sets it the same way.
        DBUpdateCommand.CommandTimeout = 0
        ' The returned row count is thrown away, and success is never checked here or anywhere
        ' below.
        DBUpdateCommand.ExecuteNonQuery()

        ' Adds the same column to the detail table as a separate command. The detail table
        ' therefore still gets it when the header table already had the column and the step above
        ' failed.
        DBUpdatestring = "Alter Table [Form5AKarnataka_Details] Add [PTMonth] [nchar] (10) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [EnterPrize Trial Version Details] Add [DemoExtensionFlag] [nchar] (1) Null"
        ' A nullable column added without a default leaves every existing row NULL, so old records
        ' show no flag until something writes one.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'The Following query has been added during 10 version
        DBUpdatestring = "Select Column_name 'Column Name',Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='Allowance Formulae List' And Column_name='PercentContributionOn'"
        ' Looks the column up in INFORMATION_SCHEMA.COLUMNS before changing anything.
        ' ExecuteScalar returns the first column of the first row, or Nothing when the query
        ' yields no rows, so Nothing means the column is absent.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' The Add and the backfill run together only on the pass that finds the column missing. On
        ' any later run the lookup returns a row and both are skipped, so values changed after the
        ' upgrade are not overwritten by the Update below.
        If DBUpdateCommand.ExecuteScalar Is Nothing Then
            ' Added as nullable nvarchar(50); all existing rows start as NULL until the Update
            ' below fills some of them.
            DBUpdatestring = "Alter Table [Allowance Formulae List] Add [PercentContributionOn] [nvarchar] (50) Null"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()


            'The Following query has been added during 10 version
            DBUpdatestring = "Update [Allowance Formulae List] Set PercentContributionOn='Basic Pay' Where (Formula Is Null Or Formula = '') And PercentContribution Is Not Null"
            ' Rows with no formula (NULL or empty string) but a PercentContribution value are
            ' marked 'Basic Pay'. For example, Formula NULL with PercentContribution 12 becomes
            ' 'Basic Pay', while Formula 'X' with 12, or Formula '' with PercentContribution NULL,
            ' stays NULL. This must follow the Add, because the column does not exist before it.
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If

        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Deductor Salray Detail] Add [GrossSalary] [float] Null"
        ' GrossSalary is added on its own. RentedHouse and RentPaidPerMonth reach the same table
        ' in a later, separate command, so either group can succeed without the other.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Update EmployeeShiftDetails Set CurrentShift=(Select SrNo From [RotationDetails] Where  DeductorAssesseeNo = EmployeeShiftDetails.DeductorAssesseeNo And RotationID = EmployeeShiftDetails.RotationID " _
                         & " And ShiftCode=(Select ShiftCode From [ShiftMaster] Where DeductorAssesseeNo=[RotationDetails].DeductorAssesseeNo ANd " _
                         & " BranchName=[RotationDetails].Branch And ShiftID=[RotationDetails].ShiftID))"
        ' There is no WHERE clause, so CurrentShift is recomputed for every row on every run. The
        ' inner query takes the ShiftCode from ShiftMaster for a rotation row's deductor, branch
        ' and ShiftID. The outer query returns the SrNo of the RotationDetails row with the same
        ' deductor and rotation as the shift row and a matching ShiftCode. With no match,
        ' CurrentShift becomes NULL. If either subquery yields more than one row, SQL Server
        ' raises an error, the single Update changes no row at all, and the error is skipped.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [TDS Other Than Salary Computation Details] Add [CertificateFlag] [int] Null "
        ' CertificateFlag goes in alone here, and IssueDate and CertNo together in the next step.
        ' An ALTER TABLE that adds several columns adds all of them or, if any one already exists,
        ' none.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [TDS Other Than Salary Computation Details] Add [IssueDate] [nvarchar] (10) Null,[CertNo] [nvarchar] (50) Null "
        ' If only one of IssueDate or CertNo is already present, this whole command fails and the
        ' other column is not added either.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [TCS Transaction Entry Table] Add [CertificateFlag] [int] Null,[IssueDate] [nvarchar] (10) Null,[CertNo] [nvarchar] (50) Null"
        ' All three certificate columns are added in a single command here, unlike the split
        ' above, so this table gains them only when none of the three exists yet.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [LicenseDetails] Alter Column ProductName [nvarchar] (100) Null"
        ' Alter Column restates the type and nullability instead of adding anything, so it
        ' succeeds again on each rerun. It is refused and skipped if the table or column is
        ' missing, or if stored values are longer than 100 characters.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Create Table [Report Grouping Conditions] ([DeductorAssesseeNo] [bigint] Null,[ReportParentID] [bigint] NUll,[ReportID] [bigint] Null,[intGroupingOrder] [int] Null)"
        ' Create Table fails when the table already exists, so an existing table is left as it is
        ' even if its columns differ from this list. Missing columns on such a table have to come
        ' from separate Add steps, like the one for intGroupingOrder further down.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Form No 16A] Add [CertificateStatus] [nvarchar] (25) Null,[IssueDate] [nvarchar] (10),[CertificateNo] [nvarchar] (50) Null "
        ' Same all-or-nothing rule: the three columns are added together or not at all.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Form No 27D] Add [CertificateStatus] [nvarchar] (25) Null,[IssueDate] [nvarchar] (10) Null,[CertificateNo] [nvarchar] (50) Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Report Grouping Conditions] Add [intGroupingOrder] [int] Null"
        ' Covers a table that existed before this method without intGroupingOrder, where the
        ' Create above failed. When the Create has just succeeded, the column is already there, so
        ' this Add fails and is skipped.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Salary TDS Transaction Details] Add [TDSType] [int] Null,[MonthlySalary] [float] Null,[GrossSalary] [float] Null,[LessDeductions] [float] Null,[TaxableSalary] [float] Null, " _
        & "[TaxOnIncome] [float] Null,[TDSPaid] [float] Null,[NetTax] [float] Null,[DivisionMonth] [int] Null"
        ' Nine columns in one command. On a table that already has any one of them, none of the
        ' nine is added.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Deductor Option Details] Add [AlwaysLoadEmployeeOrderByCode] [bit] Null"
        ' A nullable bit added without a default reads back as DBNull, not False, for every
        ' existing row.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Create Table [PayslipSetting] ( [DeductorAssesseeNo] [bigint] Null,[PaperName] [nvarchar] (100) Null, " _
        & "[PageBreak] [smallint] Null,[MarginLeft] [int] Null,[MarginTop] [int] Null,[WidthPaper] [float] Null, [HeightPaper] [float] Null," _
        & "[SpreadRowHeight] [int] Null,[SpreadFontSize] [int] Null,[SpreadFile] [varbinary] (Max) Null)"
        ' Holds page layout numbers next to SpreadFile, a varbinary(Max) column that keeps a
        ' file's bytes inside the row.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Deductor Salray Detail] Add [RentedHouse] [bit] Null,[RentPaidPerMonth] [float] Null"
        ' Kept apart from the GrossSalary step above, so a table that already has GrossSalary
        ' still receives these two columns.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "ALter Table [Monthly Salary Details] Add [RentPaid] [float] Null"
        ' Like every Add here, this fails quietly if the table does not exist, and later steps
        ' still run.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Report Structure Settings] Add [SortOn] [bit] Null,[SortingOrder] [int] Null"
        ' Report Structure Settings is extended in three separate commands: this pair,
        ' DBColumnName, and the row-height and font pair. Each group is added independently of the
        ' others.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Create Table [Annual Salary Deduction Details] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[SalaryTransactionID] [bigint] Null,[FY] [nchar] (10) Null, " _
        & "[DeductionDescription] [nvarchar] (50) Null,[DeductionAmount] [float] Null,[Investment] [nvarchar] (50) Null,[Type] [nchar] (30) Null,[DeductibleAmount] [float] Null,[QualifyingAmount] [float] Null, " _
        & "[GrossAmount] [float] Null,[DeductionFlag] [int] Null)"
        ' Like every table created in this method, it has only nullable columns and no primary
        ' key, unique constraint or index. The database itself therefore accepts duplicate rows
        ' and rows with every column NULL.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Report Structure Settings] Add [DBColumnName] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Report Structure Settings] Add [ReportRowHeight] [float] Null,[ReportFont] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [FormNo16 Corporate] Add [CertificateStatus] [nvarchar] (50) Null,[IssueDate] [nvarchar] (10) Null,[CertificateNo] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Report Salary Details For 24QCertificate] Add [TotalIncomeTaxDeducted] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Annual Salary Details] Add [CertificateStatus] [nvarchar] (50) Null,[IssuDate] [nvarchar] (10) Null,[CertificateNo] [nvarchar] (50) Null"
        ' The date column in this table is spelled IssuDate, not IssueDate as in the sibling
        ' tables. Code reading or writing this table must use that spelling.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Create Table [FormNo1_ESIC_NomineeDetails] ([Name] [nvarchar] (50) Null,[Relationship] [nvarchar] (50) Null,[Address] [nvarchar] (50) Null,[AssesseeNo] [bigint] Null)"
        ' The form tables created from here on each carry an AssesseeNo bigint column, which
        ' detail tables share with their header tables. No foreign key ties them, so deleting a
        ' header row leaves its detail rows in place.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Create Table [FormNo 2 Details] ([Name] [nvarchar] (50) Null,[DOB] [nvarchar] (50) Null,[DateChangeReason] [nvarchar] (50) Null,[Relationship] [nvarchar] (50) Null, " _
        & "[ResidingWith] [bit] Null,[ResidingWith1] [bit] Null,[ResidingDistt] [nvarchar] (50) Null,[ResidingState] [nvarchar] (50) Null,[IMPName] [varchar] (50) Null,[AssesseeNo] [bigint] Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Create Table [FormNo 2] ([AssesseeNo] [bigint] Null,[PersonName] [nvarchar] (50) Null,[InsuranceNo] [nvarchar] (50) Null,[Designation] [nvarchar] (20) Null,[Date] [nvarchar] (20) Null," _
        & "[Place] [nvarchar] (50) null,[BlockName] [nvarchar] (50) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' Amounts such as EmpShare and TotalAmtPaid are nvarchar(20), so they sort and compare as
        ' text ('900' sorts after '1000') and need a conversion before any arithmetic.
        DBUpdatestring = "Create Table [FormNo 5] ([BrOffice] [nvarchar] (50) Null,[EmployerCode] [NVARCHAR] (20) Null,[EstName] [nvarchar] (50) Null, " _
        & "[EstAdd1] [nvarchar] (50) Null,[EstAdd2] [nvarchar] (50) Null,[PeriodFrom] [nvarchar] (20) Null,[PeriodTo] [nvarchar] (20) Null, " _
        & "[EmpShare] [nvarchar] (20) Null,[EmployerShare] [nvarchar] (20) Null,[TotalContr] [nvarchar] (20) Null,[TotalAmtPaid] [nvarchar] (20) Null, " _
        & "[EmployerName] [nvarchar] (50) Null,[EmployerAdd1] [nvarchar] (50) Null,[ProcessStatementOrFormCmd] [nvarchar] (50) Null,[Place] [nvarchar] (20) Null,[Date] [nvarchar] (10) Null,[AssesseeNo] [bigint] Null,[Designation] [nvarchar] (50) Null,[EmployerResAdd] [nvarchar] (50) Null )"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Create Table [FormNo 5 ChallanDetails] ([month] [nvarchar] (50) Null,[challandate] [nvarchar] (50) Null,[Amount] [nvarchar] (10) Null,[BankName] [nvarchar] (50) Null,[AssesseeNo] [bigint] Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Create Table [FormNo 5 InsuranceDetails] ([InsuranceNo] [nchar] (50) Null,[InsuredPersonName] [varchar] (50) Null,[WagesDays] [smallint] Null,[TotWagesAmt] [nchar] (10) Null," _
        & "[EmpContrDeducted] [nchar] (10) Null,[AvgDailyWages] [nchar] (10) Null,[WorkStatus] [varchar] (3) Null,[Remark] [nvarchar] (50) Null,[AssesseeNo] [bigint] Null )"
        ' WagesDays is smallint, up to 32767. The amount columns are nchar(10), so their values
        ' come back padded with spaces to ten characters.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Create Table [FormNo1_ESIC] ([Name] [nvarchar] (50) Null,[FatherName] [nvarchar] (50) Null,[InsuranceNo] [nvarchar] (50) Null,[DOB] [nvarchar] (10) Null,[MaritalStatus] [nchar] (1) Null, " _
        & "[Sex] [bit] Null,[PresentAdd1] [nvarchar] (50) Null,[PresentAdd2] [nvarchar] (50) Null,[PresentPin] [int] Null,[BrOffice] [nvarchar] (50) Null,[PermanentAdd1] [nvarchar] (50) null, " _
        & "[PermanentAdd2] [nvarchar](50) NULL, [PermanentPin] [int] NULL, [Dispensary] [nvarchar](50) NULL,  " _
        & "[Validity] [nvarchar](50) NULL, [PrevInsNo] [nvarchar](50) NULL, [PrevEmployersCode] [nvarchar](50) NULL, " _
        & "[PrevEmployerName] [varchar](50) NULL, [PrevEmployerAdd1] [nvarchar](50) NULL, [PrevEmployerEmail] [nvarchar](50) NULL, " _
        & "[Dated] [nvarchar](50) NULL, [AssesseeNo] [bigint] NULL, [EmployerCode] [varchar](50) NULL, [AppDate] [nvarchar](20) NULL, " _
        & "[PresentPhone] [nvarchar](20) NULL, [PresentEmail] [nvarchar](50) NULL, [PermanentPhone] [nvarchar](20) NULL, " _
        & "[PermanentEmail] [nvarchar](50) NULL, [PrevPin] [nvarchar](10) NULL)"
        ' PresentPin and PermanentPin are int, so a leading zero is not kept, while PrevPin is
        ' nvarchar(10) and keeps the value as typed. Sex is a nullable bit and MaritalStatus a
        ' single nchar character.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo1_ESIC_FamilyDetails]( [Name] [varchar](50) NULL, [DOB] [nvarchar](50) NULL, [RelationShip] [varchar](50) NULL, [ResidingWith] [bit] NULL, [Town] [varchar](50) NULL, [State] [varchar](50) NULL, [AssesseeNo] [bigint] NULL)"
        ' This and the following names carry the dbo schema. The earlier unqualified creates go to
        ' the connecting user's default schema, which is the same place only when that default is
        ' dbo.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo1A_ESIC]( [EstName] [varchar](50) NULL, [EstAdd1] [nvarchar](50) NULL, [EstAdd2] [nvarchar](50) NULL, [EstPin] [nvarchar](50) NULL, [EstPhoneNo] [nvarchar](50) NULL, [EstFaxNo] [nvarchar](50) NULL, [EstEmail] [nvarchar](50) NULL, " _
        & "[EstState] [nvarchar](50) NULL, [EstDistrict] [varchar](50) NULL, [EstWard] [varchar](50) NULL, [EstTown] [varchar](50) NULL, [EstPoliceStation] [varchar](50) NULL, " _
        & "[EstHudbastNo] [nvarchar](50) NULL, [AcntNo1] [nvarchar](50) NULL, [AcntNo2] [nvarchar](50) NULL, [AcntNo3] [nvarchar](50) NULL, [BankBr1] [varchar](50) NULL, [BankBr2] [varchar](50) NULL, " _
        & "[BankBr3] [varchar](50) NULL, [PAN] [nvarchar](50) NULL, [Circle] [varchar](50) NULL, [PowerConnection] [varchar](50) NULL, [ConNo] [nvarchar](50) NULL, [PowerLoad] [nvarchar](50) NULL, " _
        & "[IssuingAuth] [varchar](50) NULL, [Work] [varchar](50) NULL, [WorkNature] [varchar](50) NULL, [Name] [varchar](50) NULL, [Designation] [varchar](50) NULL, [AssesseeNo] [bigint] NULL, " _
        & "[EmployarCode] [nvarchar](50) NULL, [Date] [nvarchar](20) NULL, [Place] [varchar](20) NULL)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo1A_ESIC_Proprietor]( [Name] [varchar](50) NULL, [Designation] [varchar](50) NULL, [Address] [nvarchar](50) NULL, [AssesseeNo] [bigint] NULL)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[FormN01A_ESIC_HeadOffice]( [Address] [nvarchar](50) NULL, [EmpNo] [int] NULL, [PhoneNo] [int] NULL, [Work] [varchar](50) NULL, [PersonResponsible] [varchar](50) NULL, [AssesseeNo] [bigint] NULL)"
        ' EmpNo and PhoneNo are int, so a phone number above 2147483647 fails on insert, and a
        ' leading zero is lost.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[FormFamilyDeclaration_ESIC](  [PersonName] [varchar](50) NULL, [InsuranceNo] [nvarchar](50) NULL, [Date] [nvarchar](50) NULL," _
        & "[Place] [varchar](50) NULL, [Designation] [varchar](50) NULL, [AssesseeNo] [bigint] NULL)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[FormFamilyDeclaration_ESIC_Details]( [Name] [varchar](50) NULL,[DOB] [nvarchar](50) NULL,[Relationship] [varchar](50) NULL," _
        & "[Residing] [varchar](50) NULL,[AssesseeNo] [bigint] NULL)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo6_ESIC]([AssesseeNo] [bigint] NULL,[FY] [nvarchar](50) NULL,[WagePeriodFrom] [nvarchar](50) NULL,[WagePeriodTo] [nvarchar](50) NULL," _
        & "[PaidOn1] [bigint] NULL,[PaidOn2] [bigint] NULL,[PaidOn3] [bigint] NULL," _
        & "[PaidOn4] [bigint] NULL,[PaidOn5] [bigint] NULL,[PaidOn6] [bigint] NULL,[PaidOn7] [bigint] NULL,[PaidOn8] [bigint] NULL," _
        & "[PaidOn9] [bigint] NULL,[PaidOn10] [bigint] NULL,[PaidOn11] [bigint] NULL,[PaidOn12] [bigint] NULL)"
        ' PaidOn1 to PaidOn12 are twelve bigint columns side by side in the same row as AssesseeNo
        ' and FY.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo6_ESIC_WagePeriod]([AssesseeNo] [bigint] NULL,[FY] [nvarchar](50) NULL," _
        & "[RowID] [bigint] NULL,[WagePeriodFrom] [nvarchar](50) NULL,[WagePeriodTo] [nvarchar](50) NULL,[Col1] [nvarchar](50) NULL," _
        & "[Col2] [nvarchar](50) NULL,[Col3] [nvarchar](50) NULL,[Col4] [nvarchar](50) NULL,[Col5] [nvarchar](50) NULL,[Col6] [nvarchar](50) NULL," _
        & "[Col7] [bigint] NULL,[Col8] [bigint] NULL,[Col9] [bigint] NULL,[Col10] [bigint] NULL,[Col11] [bigint] NULL,[Col12] [bigint] NULL," _
        & "[Col13] [bigint] NULL,[Col14] [bigint] NULL,[Col15] [bigint] NULL,[Col16] [bigint] NULL,[Col17] [bigint] NULL,[Col18] [bigint] NULL," _
        & "[Col19] [bigint] NULL,[Col20] [bigint] NULL,[Col21] [bigint] NULL,[Col22] [bigint] NULL,[Col23] [bigint] NULL,[Col24] [bigint] NULL," _
        & "[Col25] [bigint] NULL,[Col26] [bigint] NULL,[Col27] [bigint] NULL,[Col28] [bigint] NULL,[Col29] [bigint] NULL,[Col30] [bigint] NULL," _
        & "[Col31] [bigint] NULL,[Col32] [bigint] NULL,[Col33] [bigint] NULL,[Col34] [bigint] NULL,[Col35] [bigint] NULL,[Col36] [bigint] NULL," _
        & "[Col37] [bigint] NULL,[Col38] [bigint] NULL,[Col39] [bigint] NULL,[Col40] [bigint] NULL,[Col41] [bigint] NULL,[Col42] [bigint] NULL," _
        & "[Col43] [bigint] NULL,[Col44] [bigint] NULL,[Col45] [bigint] NULL,[Col46] [bigint] NULL)"
        ' Col1 to Col6 are nvarchar(50) and Col7 to Col46 are bigint, so code that writes these
        ' columns by number must switch from text to whole numbers at Col7.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo3_ESIC]([EstName] [varchar](50) NULL,[EmployerCode] [nvarchar](50) NULL" _
      & ",[Date] [nvarchar](50) NULL,[Place] [nvarchar](50) NULL,[Designation] [varchar](30) NULL,[AssesseeNo] [bigint] NULL," _
      & "[EstAdd1] [nvarchar](50) NULL,[EstAdd2] [nvarchar](50) NULL,[LocalOffice] [varchar](20) NULL)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo3_ESIC_Details]( [EmpName] [varchar](50) NULL,[EmpID] [nvarchar](20) NULL" _
        & ",[EmpFatherName] [varchar](20) NULL,[InsuranceNo] [nvarchar](20) NULL,[AssesseeNo] [bigint] NULL)"

        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[Form5A_ESIC]([AssesseeNo] [bigint] NULL,[FY] [nvarchar](50) NULL," _
        & "[ESICMonth] [nvarchar](50) NULL,[TotContrAmt] [nvarchar](50) NULL,[Comprising] [nvarchar](50) NULL,[EmployerShare] [nvarchar](50) NULL," _
        & "[EmpShare] [nvarchar](50) NULL,[Place] [varchar](20) NULL,[Date] [nvarchar](20) NULL,[DuePeriod] [nvarchar](50) NULL,[AmtPaidInAdvance] [nvarchar](50) NULL," _
        & "[Balance] [nvarchar](50) NULL)"
        ' All amount and balance columns are nvarchar(50), so totals taken from this table need a
        ' conversion first.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[Form5A_ESIC_Details]([AssesseeNo] [bigint] NULL,[FY] [nvarchar](50) NULL," _
        & "[ESICMonth] [nvarchar](50) NULL,[AdvPayment] [nvarchar](50) NULL,[Amt1] [nvarchar](50) NULL,[ContrPaidDetails] [nvarchar](50) NULL," _
        & "[Amt2] [nvarchar](50) NULL,[Balance] [nvarchar](50) NULL)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[FormNo1A_ESIC]([EstName] [varchar](50) NULL,[EstAdd1] [nvarchar](50) NULL," _
        & "[EstAdd2] [nvarchar](50) NULL,[EstPin] [nvarchar](50) NULL,[EstPhoneNo] [nvarchar](50) NULL,[EstFaxNo] [nvarchar](50) NULL," _
        & "[EstEmail] [nvarchar](50) NULL,[EstState] [nvarchar](50) NULL,[EstDistrict] [varchar](50) NULL,[EstWard] [varchar](50) NULL," _
        & "[EstTown] [varchar](50) NULL,[EstPoliceStation] [varchar](50) NULL," _
        & "[EstHudbastNo] [nvarchar](50) NULL,[AcntNo1] [nvarchar](50) NULL,[AcntNo2] [nvarchar](50) NULL,[AcntNo3] [nvarchar](50) NULL,[BankBr1] [varchar](50) NULL," _
        & "[BankBr2] [varchar](50) NULL,[BankBr3] [varchar](50) NULL,[PAN] [nvarchar](50) NULL,[Circle] [varchar](50) NULL,[PowerConnection] [varchar](50) NULL," _
        & "[ConNo] [nvarchar](50) NULL,[PowerLoad] [nvarchar](50) NULL,[IssuingAuth] [varchar](50) NULL,[Work] [varchar](50) NULL,[WorkNature] [varchar](50) NULL," _
        & "[Name] [varchar](50) NULL,[Designation] [varchar](50) NULL,[AssesseeNo] [bigint] NULL,[EmployarCode] [nvarchar](50) NULL,[Date] [nvarchar](20) NULL,[Place] [varchar](20) NULL)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "CREATE TABLE [dbo].[Form01A_ESIC_PowerConnection]([PowerConnection] [varchar](30) NULL,[No] [nvarchar](20) NULL" _
        & ",[PowerLoad] [nvarchar](20) NULL,[IssuingAuth] [varchar](50) NULL,[AssesseeNo] [bigint] NULL)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Form No 16A] Alter Column [FullName] [nvarchar] (75) Null "
        ' Naming Null keeps FullName nullable. Without it, Alter Column would apply the session's
        ' default nullability. The same change for Form No 27D follows as its own command, so each
        ' table is altered independently.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Alter Table [Form No 27D] Alter Column [FullName] [nvarchar] (75) Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'The Following query has been added during 10 version
        DBUpdatestring = "Delete From [DatabaseVersion] "
        ' The Delete and both Inserts are joined with line breaks and sent as one batch, which
        ' runs them in order.
        DBUpdatestring = DBUpdatestring + vbCrLf + "Insert Into [DatabaseVersion] Values ('9.4.0',9,4,'TaxPro EnterPrize')"
        ' Both Inserts give no column list, so the four values must match the column order of
        ' DatabaseVersion: the version text, two numbers repeating its parts, then a product name.
        ' After a fully successful batch the table holds exactly these two rows, one per product
        ' name.
        DBUpdatestring = DBUpdatestring + vbCrLf + "Insert Into [DatabaseVersion] Values ('9.4.0',9,4,'TaxPro Payroll')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' No transaction wraps the batch, so an Insert that fails after the Delete does not bring
        ' the deleted rows back, and its error is skipped like all the others. This step runs last
        ' and without any condition, so the new version is recorded even when earlier steps
        ' failed.
        DBUpdateCommand.ExecuteNonQuery()

    End Sub

End Module
