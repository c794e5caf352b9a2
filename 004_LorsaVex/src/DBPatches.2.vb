' Schema patches that move the database between versions by running one SQL statement at a time
' through the shared DBUpdatestring and DBUpdateCommand on the cnTpForms connection. Each patch
' adds tables or nullable columns, may copy existing data into the new columns, and ends by
' rewriting the single version row. That last update matches only the expected previous version,
' so the patches must run in version order. Errors are ignored throughout, so a patch that has
' partly run can be run again.
Imports System.Data.SqlClient

Partial Module DBPatches

#Region "Declarations"

#End Region

#Region "Patches"

    ''' <summary>
    ''' Creates the pay scale range and bank master tables, adds pay range, IFSC and area name
    ''' columns, and then stamps the database as 8.2.0.
    ''' </summary>
    Sub UpdateDatabaseVersionFrom812To820()
        ' With errors ignored, a statement that fails because its table or column already exists
        ' is skipped and the next one still runs. The version stamp at the end is also attempted
        ' even if earlier steps failed.
        On Error Resume Next

        'Creating Pay Scale Range 
        DBUpdatestring = "Create Table [Pay Scale Range] " & _
                         "([DeductorAssesseeNo] [bigint] Not Null,[FY] [nvarchar] (10) Not Null,[PayRange] [nvarchar] (50) Not Null, " & _
                         "[AllIncomePer] [float] Null,[AllIncome] [float] Null,[AllName] [nvarchar] (150) Not Null," & _
                         "[BasicPay] [float] Null,[SurchargeApplicable] [smallint] Null,[IncrementDuration] [nvarchar] (50) Null, " & _
                         "CONSTRAINT [PK_Pay_Scale_Range] PRIMARY KEY CLUSTERED  " & _
                         "( [DeductorAssesseeNo] Asc, [FY] Asc, [PayRange] Asc, [AllName] Asc) " & _
                         "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, " & _
                         "ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        ' A timeout of zero lets the statement wait as long as it needs instead of giving up after
        ' the default.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' ExecuteNonQuery needs cnTpForms to be open already, because nothing here opens it.
        DBUpdateCommand.ExecuteNonQuery()

        'adding color field of pay range in Pay Scale Range
        DBUpdatestring = "Alter Table [Pay Scale Range] Add [PayScaleColor] [nvarchar] (50)"
        ' This must come after the table is created above. If the create failed for any reason
        ' other than the table already existing, this alter fails too and is skipped.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'Adding Field of pay range detail to EmployeeInfo
        DBUpdatestring = "Alter Table [EmployeeInfo] Add [PayScaleRange] [nvarchar] (50)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'Adding Field of pay range detail to Deductor Salray Detail 
        DBUpdatestring = "Alter Table [Deductor Salray Detail] Add [PayScaleRange] [nvarchar] (200)"
        ' This column is 200 characters wide, while the matching column on EmployeeInfo is 50.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'Table for Bank Master to maintain the entries of banks
        DBUpdatestring = " Create Table [BankMaster] " & _
                         "([DeductorAssesseeNo] [bigint] Not Null, " & _
                         "[BankName] [nvarchar] (200) Not Null," & _
                         "[BranchName] [nvarchar] (200) Not Null, " & _
                         "[BSRCode] [nvarchar] (7) Null," & _
                         "[MICRCode] [nvarchar] (9) Null," & _
                         "[ECS] [smallint] Null," & _
                         "[IFSC] [nvarchar] (11) Null, " & _
                         "CONSTRAINT [PK_Bank_Master] PRIMARY KEY CLUSTERED  " & _
                         "( [DeductorAssesseeNo] Asc, " & _
                         "[BankName] Asc, " & _
                         "[BranchName] Asc) " & _
                         "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " & _
                         "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, " & _
                         "ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        ' The bank's primary key is deductor, bank name and branch name. A second row for the same
        ' branch of the same bank under one deductor is rejected.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' IFSC is stored as up to 11 characters, the same width as the IFSC column in BankMaster.
        DBUpdatestring = "Alter Table [DeductorBankDetails] Add [IFSCCode] [nvarchar] (11) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        '  Adding area name with pin code.
        DBUpdatestring = "Alter Table [SolriBex Pin Code List] Add [AreaName] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Adding the last update details in database
        DBUpdatestring = "Update [DatabaseVersion] Set Version='8.2.0' ,Major=2,Minor=0 Where Version='8.1.2'"
        ' The Where clause makes this a no-op unless the current version is exactly 8.1.2. Running
        ' it again after a successful run changes nothing.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Adds loan and salary payment columns, copies payment details onto the monthly salary rows,
    ''' and then moves the version from 8.2.0 to 8.3.0.
    ''' </summary>
    Public Sub UpdateDBFrom820To821()
        ' As in the previous patch, any failing statement is skipped. This includes individual row
        ' updates inside the copy loop.
        On Error Resume Next
        Dim dscComm As New SqlDataAdapter
        Dim dsComm As New DataSet
        Dim intCount As Integer
        DBUpdatestring = "Alter Table [Employee Loan Basic Details] Add [LoanAmount] [float] Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Loan Intstallment details] Add [RowID] [bigint] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Widens or redefines LoanID as nullable nvarchar(150). This can fail if an index or
        ' constraint depends on the column, and that failure is silent.
        DBUpdatestring = "Alter Table [Employee Loan Intstallment details] Alter Column [LoanID] [nvarchar] (150) Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Loan Intstallment details] Add [LDate] [nchar] (10) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Loan Adjustment Details] Add [LoanName] [nvarchar] (150) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Monthly Salary Details] Add [PaymentDate] [nchar] (10) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "ALter Table [Employee Monthly Payment Details] Add [PaymentMode][nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Monthly Salary Details] Add [SalarySlipEmailStatus] [smallint] Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Alter Table [Employee Monthly Salary Details] Add [LoanInstallmentMonth] [nvarchar] (50) NULL"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' The copy relies on the PaymentDate, PaymentMode and SalarySlipEmailStatus columns added
        ' above. If an earlier alter was skipped, the update for each row fails and is ignored.
        DBUpdatestring = "Select * From [Employee Monthly Payment Details]"
        dscComm = New SqlDataAdapter(DBUpdatestring, cnTpForms)
        dscComm.Fill(dsComm, "PayDetails")
        ' Each payment row updates the salary rows that share its deductor, employee, FY and
        ' month. A payment row with no matching salary row changes nothing.
        For intCount = 0 To dsComm.Tables(0).Rows.Count - 1
            DBUpdatestring = "Update [Employee Monthly Salary Details] Set " &
                             " PaymentDate=@PaymentDate," &
                             " PaymentMode=@PaymentMode," &
                             " SalarySlipEmailStatus=@SalarySlipEmailStatus" &
                             " Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeId=@EmployeeId And " &
                             " FY=@FY And Month=@Month"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            ' A null payment date is written as an empty string rather than a database null.
            DBUpdateCommand.Parameters.AddWithValue("@PaymentDate", IIf(IsDBNull(dsComm.Tables(0).Rows(intCount).Item("PaymentDate")), "", dsComm.Tables(0).Rows(intCount).Item("PaymentDate")))
            ' A null payment mode defaults to "By Cheque".
            DBUpdateCommand.Parameters.AddWithValue("@PaymentMode", IIf(IsDBNull(dsComm.Tables(0).Rows(intCount).Item("PaymentMode")), "By Cheque", dsComm.Tables(0).Rows(intCount).Item("PaymentMode")))
            ' A null email status becomes 0. AddWithValue takes its parameter type from that
            ' value, so null rows get an integer while other rows get the stored type.
            DBUpdateCommand.Parameters.AddWithValue("@SalarySlipEmailStatus", IIf(IsDBNull(dsComm.Tables(0).Rows(intCount).Item("SalarySlipEmailStatus")), 0, dsComm.Tables(0).Rows(intCount).Item("SalarySlipEmailStatus")))
            DBUpdateCommand.Parameters.AddWithValue("@DeductorAssesseeNo", dsComm.Tables(0).Rows(intCount).Item("DeductorAssesseeNo"))
            DBUpdateCommand.Parameters.AddWithValue("@EmployeeId", dsComm.Tables(0).Rows(intCount).Item("EmployeeID"))
            ' Only the first four characters of the payment row's FY are compared against the
            ' salary table's FY. For example, a 7-character value becomes its first 4 characters,
            ' so the two tables must agree on that shortened form.
            DBUpdateCommand.Parameters.AddWithValue("@FY", Left(dsComm.Tables(0).Rows(intCount).Item("FY"), 4))
            DBUpdateCommand.Parameters.AddWithValue("@Month", dsComm.Tables(0).Rows(intCount).Item("Month"))
            DBUpdateCommand.ExecuteNonQuery()
            ' A new command is built for each row. Clearing the shared fields leaves nothing from
            ' the loop for the final version update to pick up.
            DBUpdateCommand = Nothing
            DBUpdatestring = Nothing
        Next
        'Adding Database changes with new version
        DBUpdatestring = "Update [DatabaseVersion] Set Version='8.3.0' ,Major=3,Minor=0 Where Version='8.2.0'"
        ' The stamp matches only version 8.2.0, so it has no effect unless the previous patch has
        ' already set that version.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub
#End Region


End Module
