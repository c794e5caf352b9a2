''' <summary>
''' Brings the database schema up to date on the shared connection cnTpForms, which must already be
''' open, by creating tables and adding columns. Two patterns are used. The Resume Next routines run
''' their DDL blindly and ignore any failure, such as an existing table or column, so they can be
''' rerun. The Check routines first look the table up in sys.Tables and create it only when absent;
''' any other error shows a message box and then closes the reader. The Resume Next routines build
''' their SQL in the shared StrSql, while the Check routines use a local string.
''' </summary>
Module DBChange
    Public Sub CreateRegistrationDetailTable()
        ' Every failure is ignored, including the table already existing. If the execute fails, dr
        ' is Nothing and the Dispose error is skipped too.
        On Error Resume Next
        Dim cmd As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        StrSql = "CREATE TABLE [dbo].[RegistrationDetails]([Id] [bigint] IDENTITY(1,1) NOT NULL,[UserID] [nvarchar](max) NULL,[Location] [nvarchar](max) NULL,[TPCRN] [nvarchar](max) NULL,[Password] [nvarchar](max) NULL,[LicenseComputerName] [nvarchar](max) NULL,[SiteKeyComputerName] [nvarchar](max) NULL,[SiteKey] [nvarchar](max) NULL,[LicenseKey] [nvarchar](max) NULL,[BlockLicense] [tinyint] NULL,[IsMultiuser] [tinyint] NULL, CONSTRAINT [PK_RegistrationDetails] PRIMARY KEY CLUSTERED([Id] ASC)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' The reader is disposed at once so the connection is free for the next command.
        dr = cmd.ExecuteReader
        dr.Dispose()
        Exit Sub
    End Sub

    Public Sub AddFieldToDeductorOptionTable()
        On Error Resume Next
        Dim cmd As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        ' Each column gets its own ALTER, so if one already exists the other is still attempted.
        StrSql = "Alter Table [Deductor Option Details] Add AlwaysCalculateLWF bit NULL "
        cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
        dr = cmd.ExecuteReader
        dr.Dispose()

        StrSql = "Alter Table [Deductor Option Details] Add ConsiderInTimeAsShiftINTimeForWorkingHourIfEmpoyeeComeBeforeShiftTime bit NULL "
        cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
        dr = cmd.ExecuteReader
        dr.Dispose()


        Exit Sub
    End Sub

    Public Sub AddFieldToEstablishmentESICDetailsTable()
        On Error Resume Next
        Dim cmd As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        ' Both columns are in one ALTER, so under Resume Next the statement either succeeds or is
        ' skipped as a whole.
        StrSql = "Alter Table [Establishment ESIC Details] Add ESICEmployerContributionRate float NULL,ESICEmployeeContributionRate float NULL "
        cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
        dr = cmd.ExecuteReader
        dr.Dispose()

        Exit Sub
    End Sub

    Public Sub CheckCustomizePaidLeaveManagementTable()
        ' Errors jump to L1, which reports them and then resumes at L0 to close any open reader.
        On Error GoTo L1

        Dim strQuery As String
        Dim dr As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand
        Dim StrTableName As String

        StrTableName = "CustomizePaidLeaveManagement"

        ' Any table with this name counts as present, whatever its schema.
        strQuery = "Select * from sys.Tables where name ='" & StrTableName & "'"

        cmd = New SqlClient.SqlCommand(strQuery, cnTpForms)
        dr = cmd.ExecuteReader

        If dr.HasRows = True Then
            ' The reader must be closed before the CREATE runs on the same connection. Here it is
            ' closed before leaving because the table exists.
            dr.Close()
            Exit Sub
        End If
        dr.Close()

        strQuery = "CREATE TABLE [dbo].[" & StrTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[DeductorID] [bigint] NULL,[EmployeeID] [bigint] NULL,[SalMonth] [nvarchar](5) NULL,[FY] [nvarchar](10) NULL,[PaidLeave] [nvarchar](50) NULL,[LeaveEarn] [float] NULL,CONSTRAINT [PK_CustomizePaidLeaveManagement] PRIMARY KEY CLUSTERED ([ID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        cmd = New SqlClient.SqlCommand(strQuery, cnTpForms)
        cmd.ExecuteNonQuery()

        Exit Sub

L0:
        ' dr is still Nothing if the error came from building or running the select.
        If Not dr Is Nothing Then
            dr.Close()
        End If
        Exit Sub
L1:
        MsgBox("Error at DBChange : CheckCustomizePaidLeaveManagementTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and runs the reader cleanup.
        Resume L0
    End Sub

    Public Sub CheckEmployeeAdvanceReceivedDetailsTableDefination()
        On Error GoTo L1

        Dim strQuery As String
        Dim dr As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand
        Dim StrTableName As String

        StrTableName = "EmployeeAdvanceReceivedDetails"

        strQuery = "Select * from sys.Tables where name ='" & StrTableName & "'"

        cmd = New SqlClient.SqlCommand(strQuery, cnTpForms)
        dr = cmd.ExecuteReader

        ' A matching row means the table is already there, so nothing is created.
        If dr.HasRows = True Then
            dr.Close()
            Exit Sub
        End If
        dr.Close()

        strQuery = "CREATE TABLE [dbo].[" & StrTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[MonAdvID] [bigint] NULL,[DeductorID] [bigint] NULL,[EmployeeID] [bigint] NULL,[AdvReceivedDate] [smalldatetime] NULL,[AmountReceived] [bigint] NULL,[PaymentDetails] [nvarchar](max) NULL,CONSTRAINT [PK_EmployeeAdvanceReceivedDetails] PRIMARY KEY CLUSTERED ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        cmd = New SqlClient.SqlCommand(strQuery, cnTpForms)
        ' Reached only when sys.Tables had no row, so reruns skip the CREATE.
        cmd.ExecuteNonQuery()
        Exit Sub

L0:
        If Not dr Is Nothing Then
            dr.Close()
        End If
        Exit Sub
L1:
        MsgBox("Error at DBChange : CheckEmployeeAdvanceReceivedDetailsTableDefination " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub


End Module

''' <summary>
''' Uses the same Resume Next pattern as CreateRegistrationDetailTable. Each of the three statements
''' is skipped silently if it fails, for example on a rerun.
''' </summary>
Module DBChanges

    Public Sub CreateMailSettingTable()
        On Error Resume Next
        Dim cmd As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        StrSql = "CREATE TABLE [dbo].[MailSetting]([SendMailOption] [tinyint] NULL,[SenderEmail] [nvarchar](max) NULL,[CCEmail] [nvarchar](max) NULL,	[MailMsg] [nvarchar](max) NULL, [DeductorID] [int] NULL) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
        dr = cmd.ExecuteReader
        dr.Dispose()

        ' SmtpPort and ConnectionType are added together, while SMTPCC has its own statement.
        ' SMTPCC can therefore still be added where the first pair already exists.
        StrSql = "Alter Table [dbo].[Deductor E-Mail Details] Add SmtpPort [nvarchar](max) NULL,ConnectionType [nvarchar](max) NULL"
        cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
        dr = cmd.ExecuteReader
        dr.Dispose()

        StrSql = "Alter Table [dbo].[Deductor E-Mail Details] Add SMTPCC [nvarchar](max) NULL"
        cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
        dr = cmd.ExecuteReader
        dr.Dispose()

    End Sub

End Module
