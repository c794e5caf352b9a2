Imports System.Data.SqlClient
Imports System.IO
Imports System.Data.OleDb


Partial Module DBPatches
    Public sqlReaderTPForms As SqlDataReader
    Public sqlCmdTPForms As New SqlCommand
    Public cnTpForms As New SqlConnection
    Public DBUpdatestring, TaxProITTables As String
    Public DBUpdateCommand As New SqlCommand
    Public ConnectToBackDatabase As Boolean
    Public dbVersion, strSQL As String
    Public Major, Minor As Integer

    ''' <summary>
    ''' Builds the shared connection cnTpForms that every update routine here uses, so it must run
    ''' first. The connection string comes from the registry value, or from the settings file when
    ''' the registry value is empty. It is brought to its decoded form, optionally pointed at the
    ''' master catalog, and then opened. Errors are only shown in a message box and the sub returns
    ''' normally, so callers cannot assume the connection is open afterwards.
    ''' </summary>
    Sub ConnectToDatabase()
        Try
            Dim dstSettings As New DataSet, i As Integer, ResultArr As Object, Data_String As String
            Dim ConnDta, FilePath As String


            ' Dir returns an empty string when the file is absent, so the settings DataSet is only
            ' filled when ApplicationSetting.xml exists beside the executable.
            If Dir(Application.StartupPath & "\ApplicationSetting.xml", vbNormal) <> "" Then
                FilePath = Application.StartupPath & "\ApplicationSetting.xml"
                dstSettings.ReadXml(FilePath)
            End If
            ' A non-empty registry value takes precedence; the settings file is only consulted
            ' when this returns an empty string.
            ConnDta = RegistryAccess.GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "SQLConnectionString")
            If ConnDta = "" Then
                ' If the settings file was not found, dstSettings has no tables, so Tables(0)
                ' raises and control goes to the Catch, which shows the error.
                If dstSettings.Tables(0).Select("KeyName ='SQLConnectionString'").Length > 0 Then
                    ConnDta = dstSettings.Tables(0).Select("KeyName ='SQLConnectionString'")(0).Item("KeyValue")
                End If
            End If
            If Trim(ConnDta) <> "" Then
                'This is for checking encrypted string and unencripted string
                If (Asc(UCase(Left(ConnDta, 1))) >= 65 And Asc(UCase(Left(ConnDta, 1))) <= 90) Or (Asc(UCase(Left(ConnDta, 1))) >= 48 And Asc(UCase(Left(ConnDta, 1))) <= 57) Then
                    ' A stored value that begins with a letter or digit is treated as plain text
                    ' and shifted up first. The single DecryptString call below then handles both
                    ' forms. For example, a plain "D" (68) becomes Chr(195) here and returns to 68
                    ' when decoded.
                    ConnDta = EncryptString(ConnDta)
                End If

                ConnDta = DecryptString(ConnDta)

                ' When set, the catalog entry is swapped for master so the connection opens at
                ' server level instead of the application database.
                If ConnectToBackDatabase = True Then
                    ' ResultArr is late-bound, holding the String array from Split, one element
                    ' per key=value pair; an empty piece appears for a trailing or doubled
                    ' semicolon.
                    ResultArr = Split(ConnDta, ";")

                    For i = 0 To ResultArr.length - 1

                        ' The installer writes "Initial Catalog = TaxPro EnterPrize" and the main program
                        ' "Initial Catalog =TaxPro EnterPrize", so spaces are left out of the comparison.
                        If UCase(Replace(ResultArr(i), " ", "")) = "INITIALCATALOG=TAXPROENTERPRIZE" Then
                            ' Only the first matching pair is replaced; Exit For stops the scan
                            ' there.
                            ResultArr(i) = "Initial Catalog = master "
                            Exit For
                        End If
                    Next
                    ' The pieces are rejoined with semicolons in their original order. For
                    ' example, "A=1;Initial Catalog = master ;B=2" is rebuilt exactly. A leading
                    ' empty piece is dropped because ConnDta is still empty when the next piece
                    ' arrives.
                    ConnDta = ""

                    For i = 0 To ResultArr.length - 1
                        If ConnDta = "" Then
                            ConnDta = ResultArr(i)
                        Else
                            ConnDta = ConnDta & ";" & ResultArr(i)
                        End If
                    Next

                End If


                ' End terminates the whole application, not just this sub, when the rebuilt string
                ' is blank.
                If Trim(ConnDta) = "" Then End

                cnTpForms = New SqlClient.SqlConnection(ConnDta)
                cnTpForms.Open()
            Else
                ' Reached only when neither the registry nor the settings file supplied a
                ' non-blank string.
                MsgBox("Can not connect to Database Server.", vbInformation)




            End If

        Catch Ex As Exception
            ' Any failure, including a failed Open, is reported here and swallowed; nothing is
            ' rethrown.
            MsgBox(Ex.Message, vbQuestion)

        End Try
    End Sub




    ''' <summary>
    ''' Shifts every character code up by 127, so "A" (65) becomes Chr(192). DecryptString subtracts
    ''' the same amount, which is why ConnectToDatabase can encode plain text and then decode it
    ''' back to the original.
    ''' </summary>
    Function EncryptString(ByVal strIn As String) As String
        Dim i As Integer
        Dim sEncrypted As String = ""

        For i = 1 To Len(strIn)
            sEncrypted = sEncrypted & Chr(Asc(Mid(strIn, i, 1)) + 127)
        Next
        EncryptString = sEncrypted
    End Function


    ''' <summary>
    ''' Inverse of EncryptString: each character code is lowered by 127, so Chr(192) becomes "A"
    ''' (65).
    ''' </summary>
    Function DecryptString(ByVal strIn As String) As String
        Dim i As Integer
        Dim sDecrypted As String = ""
        For i = 1 To Len(strIn)
            sDecrypted = sDecrypted & Chr(Asc(Mid(strIn, i, 1)) - 127)
        Next
        DecryptString = sDecrypted
    End Function


    ''' <summary>
    ''' Brings a database to version 8.1.0 by creating tables, adding and widening columns, and then
    ''' rewriting the version row. On Error Resume Next makes each failing statement, such as
    ''' creating a table that already exists, be skipped so the next one still runs. The version row
    ''' is therefore rewritten even when earlier steps failed. It requires cnTpForms to be open.
    ''' </summary>
    Public Sub UpdateDatabaseFrom800To810()
        On Error Resume Next
        DBUpdatestring = "Create Table [SQL Server User List] ([UserName] [nvarchar] (25) Null,[UserPassword] [nvarchar] (50) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        ' A CommandTimeout of 0 means the command waits without a time limit, which matters for
        ' ALTER COLUMN on large tables.
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Employee TDS Adjustment Details] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[FY] [nchar] (10) Null, [MonthName] [nvarchar] (20) Null,[Tax] [float] Null,[Surcharge] [float] Null,[EC] [float] Null , [TotalTDS] [float] Null, [TDSTYPEFlag] [tinyint] Null, [MonthID] [int] Null )"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Employee Transfer Details] ([EmployeeID] [bigint] Null, [PreviousDeductor] [bigint] Null ,[PreviousBranch] [nvarchar] (50) Null , [TransferDate] [smalldatetime] Null ,[TranssferMode] [tinyint] Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Other Client Return Status Info] ([DeductorAssesseeNo] [bigint] Null,[OtherID] [bigint] Null,[FY] [nvarchar] (10) Null,[ReturnDate] [nchar] (10) Null,  [ACKNo] [nvarchar] (25) Null,[RevisedReturnCheck] [tinyint] Null,[RevisedReturnDate] [nchar] (10) Null,[RevisedAckNo] [nvarchar] (25) Null ) "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Other Client Details] Add [DOB] [nchar] (10) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The three Form No 12A statements change column types in place; existing values must
        ' convert to the new type, or that single statement fails and is skipped.
        DBUpdatestring = "Alter Table [Form No 12A] Alter Column [GroupCode] [nvarchar] (25)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form No 12A] Alter Column [CodeNo] [nvarchar] (25)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form No 12A] Alter Column [EsttName2] [nvarchar] (150)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Form 27D TCS] Alter Column [FormSrNo] [bigint] "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Form No 27D] Alter Column [FormSrNo] [bigint]"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' All version rows are removed so that exactly one row remains after the insert below.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' UpdateDatabaseFrom810To811 only advances a row whose Version is '8.1.0', so this row is
        ' its precondition.
        DBUpdatestring = "Insert Into [DatabaseVersion] (Version,Major,Minor) Values ('8.1.0' ,1,0)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Moves the schema from 8.1.0 to 8.1.1. It adds columns and tables, converts integer columns
    ''' of the listed tables through UpdateITTableFields, and runs Template.sql. As in the previous
    ''' step, On Error Resume Next lets every statement fail independently, and the version update
    ''' at the end still runs.
    ''' </summary>
    Public Sub UpdateDatabaseFrom810To811()
        On Error Resume Next
        DBUpdatestring = "Alter Table [Deductor Option For Overtime] Add  [ShowCommissionColumn] [int] NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Employee Commission Details] ([DeductorAssesseeNo] [bigint] NULL,[FY] [nchar] (10) NULL,[MonthName] [nchar] (10) NULL,[EmployeeID] [bigint] NULL,[Commission] [float] NULL)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Deductor E-Mail Details] ([DeductorAssesseeNo] [bigint] NULL,[HostName] [nvarchar] (100) NULL,[UserName] [nvarchar] (100) NULL,[Password] [nvarchar] (100) NULL,[MailAddress] [nvarchar] (200) NULL,[PayslipMessage] [ntext] NULL)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Monthly Payment Details] Add  [SalarySlipEmailStatus] [smallint] NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Employee Department Info] Add [ShiftApplicable] [smallint] NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [EmployeeInfo] Add [ShiftApplicable] [smallint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [NoOfShift] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Create Table [Deductor Mail Message] ([DeductorAssesseeNo] [bigint] Null,[MailType] [nvarchar] (50) Null,[MalMessage] [ntext] Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Both columns are added in one statement, so if either already exists the statement fails
        ' and neither is added.
        DBUpdatestring = "Alter Table [Report Monthly Basic Details] Add [NoOfShift] [float] Null,[ShiftApplicable] [smallint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Loan Adjustment Details] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[MonthInWhichLoanToAdjust] [nvarchar] (20) Null,[AmountAdjusted] [float] Null,[MonthAdjusted] [nvarchar] (20) Null,[FY] [nvarchar] (20) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' These columns are added after the Create, so they reach the table whether the Create
        ' just made it or it already existed and the Create failed.
        DBUpdatestring = "Alter Table [Loan Adjustment Details] Add [HousingLoanPrinciple] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Loan Adjustment Details] Add [HousingLoanInterest] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Loan Adjustment Details] Add [InstallmentMonth] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' Runs before the new tables below are created, so only tables already present at this
        ' point are converted.
        Call UpdateITTableFields()

        DBUpdatestring = "Create Table [Annual Salary Details] ([DeductorAssesseeNo] [bigint] Null,[FY] [nvarchar] (50) Null, [EmployeeID] [bigint] Null,[SalaryID] [bigint] Null,[EmployeeName] [nvarchar] (150) Null,[EmployeePAN] [nchar] (10) Null, [DOB] [nchar] (10) Null,[JoiningDate] [nchar] (10) Null,[LeavingDate] [nchar] (10) Null,[PeriodFrom] [nchar] (10) Null,[PeriodTo] [nchar] (10) Null,  [SalaryandAll] [float] Null,[Perquisites] [float] Null,[ProfitInLieu] [float] Null,[ExemptU10] [float] Null,[ProfTax] [float] Null,[OtherIncome] [float] Null, [Dedu80CCE] [float] Null,[ChapterVIADed] [float] Null,[TaxableIncome] [float] Null,[Tax] [float] Null, [Surcharge] [float] Null,[EC] [float] Null,[TotalTax] [float] Null, [Relief89] [float] Null,[NetTaxPayable] [float] Null,[TotalTDSPaid] [float] Null,[ShortFallorExcess] [float] Null,[Sex] [nchar] (10) Null,[Designation] [nvarchar] (50) Null, [GrossTotalIncome] [float] Null,[StatusCode] [nchar] (1) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Create Table [Salary TDS Transaction Details] ([DeductorAssesseeNo] [bigint] Null,[FY] [nvarchar] (50) Null,[EmployeeID] [bigint] Null,[EmployeeName] [nvarchar] (150),[PAN] [nchar] (10), [TaxableAmount] [float] Null,[SCApplicable] [nchar] (10),[TotalTax] [float] Null,[ReasonForLowerDeduction] [nvarchar] (10) Null,[PaymentDate] [smalldatetime] Null,[DeductionDate] [smalldatetime] Null, [Tax] [float] Null,[Surcharge] [float] Null,[EC] [float] Null,[TotalTDS] [float] Null,[AmtAfterTDS] [float] Null,[ChallanID] [bigint] Null,[TransactionID] [bigint] Null,[ChallanFlag] [smallint] Null,[DepositDate] [nchar] (10))"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Create Table [Transaction History] ([DeductorAssesseeNo] [bigint] Null,[TransactionTime] [smalldatetime] Null,[UserName] [nvarchar] (50) Null, [TransactionDetails] [ntext],[TransactionFlag] [smallint] Null,[TransactionName] [nvarchar] (100) Null,[PrefixText] [ntext] Null,[TransStatus] [smallint] Null )"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Transaction History] Add [PFStatus] [smallint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        DBUpdatestring = "Alter Table [Transaction History] Add [PreviousAction] [ntext] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Transaction History] Add [NextAction] [ntext] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Transaction History] Add [FY] [nvarchar]  (10) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Template.sql must sit in the startup folder. If it is missing, the open and read errors
        ' are skipped, the script command fails, and execution still reaches the version update.
        Dim txtReader As StreamReader = File.OpenText(Application.StartupPath & "\Template.sql")
        Dim strTables As String
        strTables = txtReader.ReadToEnd
        txtReader.Close()

        ' GO is a batch separator understood by client tools, not by the server. Each line break
        ' followed by GO becomes a semicolon so the whole file runs as one command;
        ' CompareMethod.Text also matches "go" in any case. For example, "CREATE TABLE A (x int)"
        ' + CRLF + "GO" becomes "CREATE TABLE A (x int);".
        strTables = Replace(strTables, vbCrLf & "GO", ";", 1, -1, CompareMethod.Text)

        DBUpdateCommand = New SqlCommand(strTables, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The Where clause makes this step advance only from 8.1.0, so the upgrades have to run in
        ' order.
        DBUpdatestring = "Update [DatabaseVersion] Set Version='8.1.1' ,Major=1,Minor=1 Where Version='8.1.0'"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub


    ''' <summary>
    ''' Widens numeric storage in the listed tables. It asks sys.tables which of the named tables
    ''' exist, reads each one's columns from INFORMATION_SCHEMA.COLUMNS, and alters every column
    ''' typed exactly int, except AssesseeNo, to float Null. Errors on individual columns are
    ''' skipped.
    ''' </summary>
    Private Sub UpdateITTableFields()
        On Error Resume Next
        Dim dset, dset1 As New DataSet
        Dim sqlDataAdapter, sqlDataAdapter1 As SqlDataAdapter
        Dim i, j As Integer

        dset1 = New DataSet
        sqlDataAdapter1 = New SqlDataAdapter
        sqlDataAdapter = New SqlDataAdapter
        ' Names are already quoted and comma-separated for the IN list below; names with no
        ' matching table are simply not returned.
        TaxProITTables = "'AdvanceTaxCalcDetails','AdvTax','AdvTaxCalcCGBreakup','AdvTaxDetails','AINSC','AOP Trust InvestmentSection11of5','AOP Trust InvestmentSection13of3','AOP Trust Other Investment','AOPCoTrustGenInfo','AOPIncomeAllocation','AOPTrust Details of Amount Accumulated','AOPTrustDetails','AYRetDate','BfLosses','BfLossesSetOff','BookProfitAdjustment','Business','Business Other Details','BussAddLess','BussAdjDetails','BussContractor','BussFirmSalInt','BussGoodsCarriage','BussOtherInfo','BussPartner','CapitalGain','CGAddational','CGImprovement','CGInstallmentBreakup','CGInvestment','CurrSetOff','Deduction','Deduction80IA','Deduction80IB','DeductionSec35','Donation','EmployerInfo','Encloser','Form No 16 TDS','Form No 3CD','Form16TDS','Form2CInfo','Form3CDAnnexure','Form3CDAnnexureII','Form3CDDepChart','Form3CDDetails','Form3CDFinishedProducts','Form3CDGoodsTraded','Form3CDPara25','Form3CDPayment','Form3CDRawMaterials','HouseProperty','HPAdvTaxInt','HPAdvUnits','HPStandard','IncomeHeads','Investment80CCE','ITAssesseeLocking','ITCustomisedItems','KeyPersonsDetails','NonTaxableSalary','NonTaxableSalary1','Notes','OtherTDSTCS','OthIncome','OthIncomeCommonExpenses','OthPersonIncome','Rebate88','ReportTable','SalAllowances','SalArrears','SalaryStatement','SalaryTDS','SalAssetPerk','SalCompensation','SalDetail','SalPerk','SATax','ShareHolderDetails','TaxCredit115JAACreditLapsed','TaxCredit115JAACreditLapsed Old','TaxDetails','TDS','Template3CD','TrustAuthorFounderDetails','TrustContribution','TrusteeManagerDetails','TrustRelativeDetails'"
        DBUpdatestring = "Select * From sys.Tables Where Name In (" & TaxProITTables & ")"
        sqlDataAdapter1 = New SqlDataAdapter(DBUpdatestring, cnTpForms)
        sqlDataAdapter1.Fill(dset1, "ITTables")
        DBUpdatestring = Nothing
        ' Item(0) of a sys.tables row is the table name, since name is that view's first column.
        For i = 0 To dset1.Tables(0).Rows.Count - 1
            ' Item(0) of each returned row is the column name and Item(1) its data type, matching
            ' the select order.
            DBUpdatestring = "Select Column_name 'Column Name',Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='" + dset1.Tables(0).Rows(i).Item(0) + "'"
            sqlDataAdapter = Nothing
            ' Clearing the DataSet removes the previous table's rows, so Tables(0) holds only the
            ' current table's columns after Fill.
            dset.Clear()
            sqlDataAdapter = New SqlDataAdapter(DBUpdatestring, cnTpForms)
            sqlDataAdapter.Fill(dset, "TableColumns")
            For j = 0 To dset.Tables(0).Rows.Count - 1
                ' The match is on the exact type name "int", so bigint, smallint and tinyint
                ' columns are left alone. For example, an int column Amount becomes float Null,
                ' while an int AssesseeNo keeps its type.
                If dset.Tables(0).Rows(j).Item(0) <> "AssesseeNo" And dset.Tables(0).Rows(j).Item(1) = "int" Then
                    DBUpdatestring = "Alter Table [" + dset1.Tables(0).Rows(i).Item(0) + "] Alter Column [" + dset.Tables(0).Rows(j).Item(0) + "] [float] Null"
                    DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
                    DBUpdateCommand.CommandTimeout = 0
                    DBUpdateCommand.ExecuteNonQuery()
                    DBUpdatestring = Nothing
                    DBUpdateCommand = Nothing
                End If
            Next
        Next


    End Sub


    ''' <summary>
    ''' Moves the schema from 8.1.1 to 8.1.2. It first reruns Template.sql the same way as the
    ''' previous step, then adds columns, and advances the version row only if it currently reads
    ''' 8.1.1. Statements that fail, for example because a column already exists, are skipped by On
    ''' Error Resume Next.
    ''' </summary>
    Public Sub UpdateDatabaseVersionFrom811to812()
        On Error Resume Next
        Dim txtReader As StreamReader = File.OpenText(Application.StartupPath & "\Template.sql")
        Dim strTables As String
        strTables = txtReader.ReadToEnd
        txtReader.Close()

        strTables = Replace(strTables, vbCrLf & "GO", ";", 1, -1, CompareMethod.Text)

        DBUpdateCommand = New SqlCommand(strTables, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salray Detail] Add [IncremenrDuration] [nvarchar](50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Deductor Salray Detail] Add [IncrementSlab] [nvarchar](50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The same DOB column is added in the 8.0.0 to 8.1.0 step; when it already exists, this
        ' statement fails and is skipped.
        DBUpdatestring = "Alter Table [Other Client Details] Add [DOB] [nchar] (10) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [OvertimrHrs] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [Commission] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Only a row at 8.1.1 is advanced, so running this on a database at any other version
        ' leaves the version row unchanged.
        DBUpdatestring = "Update [DatabaseVersion] Set Version='8.1.2' ,Major=1,Minor=2 Where Version='8.1.1'"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
    End Sub

End Module
