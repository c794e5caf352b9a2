' Creates a set of form tables and a nominee table in the database reached through cnTpForms, adds
' one column to an existing TDS computation table, and then rewrites the DatabaseVersion row. The
' steps run one after another in a fixed order. Each step puts DDL text into the shared
' DBUpdatestring, wraps it in a new SqlCommand held in the shared DBUpdateCommand, removes the
' time limit, and executes it. On Error Resume Next means a failing statement is skipped and the
' next one still runs, so the version stamp at the end is written whatever happened before it.
' cnTpForms must already be open when the sub is called.
Partial Module DBPatches

    ''' <summary>
    ''' Takes no arguments and returns nothing; its whole effect is on the schema and the
    ''' DatabaseVersion row. Running it again on a database that already has these objects is
    ''' tolerated: CREATE TABLE on an existing table and ADD on an existing column raise errors that
    ''' the handler below discards, leaving those tables, columns and rows as they were.
    ''' </summary>
    Public Sub UpdateDatabaseFrom121()
        ' From here on, any runtime error moves execution to the next statement instead of leaving
        ' the sub. That covers a SqlException from ExecuteNonQuery and an
        ' InvalidOperationException when cnTpForms is not open. The sub returns normally in every
        ' case, so whether a given table exists afterwards has to be checked in the database
        ' itself.
        On Error Resume Next
        ' The fragments are joined with & and line continuations into one string, with no
        ' separator added between them, so each fragment carries its own commas and brackets. Only
        ' DeductorID is NOT NULL, and no key or index is declared, so several rows may share one
        ' DeductorID. Counts such as NoOfEmpInHeadOffice are nchar(10) text: a value of 25 comes
        ' back as '25' followed by eight spaces, and Seasonal accepts at most three characters.
        DBUpdatestring = "CREATE TABLE [dbo].[FormA](	" & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[Seasonal] [nchar](3) NULL," & _
        "[HeadOfficeName] [nvarchar](100) NULL," & _
        "[HeadOfficeAddress1] [nvarchar](50) NULL," & _
        "[HeadOfficeAddress2] [nvarchar](50) NULL," & _
        "[HeadOfficeAddress3] [nvarchar](50) NULL," & _
        "[NoOfEmpInHeadOffice] [nchar](10) NULL," & _
        "[CAAddress1] [nvarchar](50) NULL," & _
        "[CAAddress2] [nvarchar](50) NULL," & _
        "[CAAddress3] [nvarchar](50) NULL," & _
        "[MaxNoOfEmp] [nchar](10) NULL," & _
        "[MaxEmpDate] [nchar](10) NULL," & _
        "[EmpCoveredByAct] [nchar](10) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EstAddress1] [nvarchar](100) NULL," & _
        "[EstAddress2] [nvarchar](100) NULL," & _
        "[EstAddress3] [nvarchar](100) NULL," & _
        "[EmployerName] [nvarchar](100) NULL," & _
        "[EmployerDesignation] [nvarchar](50) NULL," & _
        "[NoOfPersonsEmployed] [nchar](10) NULL," & _
        "[NatureOfIndustry] [nvarchar](50) NULL," & _
        "[DateOfOpening] [nchar](10) NULL," & _
        "[Branch1Name] [nvarchar](100) NULL," & _
        "[Branch2Name] [nvarchar](100) NULL," & _
        "[Branch3Name] [nvarchar](100) NULL," & _
        "[Branch1Address] [nvarchar](100) NULL," & _
        "[Branch2Address] [nvarchar](100) NULL," & _
        "[Branch3Address] [nvarchar](100) NULL," & _
        "[Place] [nvarchar](50) NULL," & _
        "[Date] [nchar](10) NULL" & _
        ") ON [PRIMARY]"

        ' A fresh SqlCommand is built for every statement and assigned to the same DBUpdateCommand
        ' variable, replacing the previous object. The constructor takes the string as it is now,
        ' so reassigning DBUpdatestring later does not change this command's text.
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        ' A CommandTimeout of 0 removes the client-side limit, so a slow DDL call waits rather
        ' than failing after the default 30 seconds.
        DBUpdateCommand.CommandTimeout = 0
        ' The return value is not read; for DDL such as CREATE TABLE, ExecuteNonQuery reports -1
        ' rather than a row count.
        DBUpdateCommand.ExecuteNonQuery()

        ' FormB uses the same DeductorID column name as FormA, which is how rows in different
        ' forms relate. No foreign key is declared, so the link exists only by value. Its address
        ' columns are not grouped: Address1, CAAddress1, Place and Date come before Address2,
        ' which matters to any INSERT that gives values without naming columns.
        DBUpdatestring = "CREATE TABLE [dbo].[FormB](	" & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[ChangesWithEffectFrom] [nchar](10) NULL," & _
        "[NoticeDate] [nchar](10) NULL," & _
        "[Name] [nvarchar](100) NULL," & _
        "[Address1] [nvarchar](100) NULL," & _
        "[CAAddress1] [nvarchar](100) NULL," & _
        "[Place] [nvarchar](30) NULL," & _
        "[Date] [nchar](10) NULL," & _
        "[Address2] [nvarchar](100) NULL," & _
        "[Address3] [nvarchar](100) NULL," & _
        "[CAAddress2] [nvarchar](100) NULL," & _
        "[CAAddress3] [nvarchar](100) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EstAddress1] [nvarchar](100) NULL," & _
        "[EstAddress2] [nvarchar](100) NULL," & _
        "[EstAddress3] [nvarchar](100) NULL," & _
        "[EmployerName] [nvarchar](50) NULL," & _
        "[NatureOfBusiness] [nvarchar](100) NULL" & _
        ") ON [PRIMARY]"

        ' Each CREATE runs as its own command with no transaction around the sequence. FormB is
        ' attempted even if FormA's statement failed, and a table created here stays in place if a
        ' later step fails.
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' CloseWithEffectFrom is nvarchar(10), not the nchar(10) used for most dates. An
        ' 8-character value in d/m/yyyy form is stored here without padding, while in an nchar(10)
        ' column it comes back with two trailing spaces. AmountOfGratuity is text, so sums or
        ' numeric comparisons need a conversion in the query.
        DBUpdatestring = "CREATE TABLE [dbo].[FormC](	" & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[CloseWithEffectFrom] [nvarchar](10) NULL," & _
        "[HeadOfficeName] [nvarchar](100) NULL," & _
        "[NoOfPersonsInEmployment] [nvarchar](10) NULL," & _
        "[NoOfEmpEntitledToGratuity] [nvarchar](10) NULL," & _
        "[AmountOfGratuity] [nvarchar](20) NULL," & _
        "[Place] [nvarchar](50) NULL," & _
        "[Date] [nchar](10) NULL," & _
        "[HeadOfficeAddress1] [nvarchar](100) NULL," & _
        "[HeadOfficeAddress2] [nvarchar](100) NULL," & _
        "[HeadOfficeAddress3] [nvarchar](100) NULL," & _
        "[CAAddress1] [nvarchar](100) NULL," & _
        "[CAAddress2] [nvarchar](100) NULL," & _
        "[CAAddress3] [nvarchar](100) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EstAddress1] [nvarchar](100) NULL," & _
        "[EstAddress2] [nvarchar](100) NULL," & _
        "[EstAddress3] [nvarchar](100) NULL," & _
        "[EmployerName] [nvarchar](100) NULL," & _
        "[EmployerDesignation] [nvarchar](100) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' From FormD onward most tables carry both EmployeeID and DeductorID as NOT NULL, so an
        ' insert must supply both. The column is spelled DeductorId here; under a case-insensitive
        ' collation, queries that write DeductorID still resolve to it.
        DBUpdatestring = "CREATE TABLE [dbo].[FormD](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[DeductorId] [bigint] NOT NULL," & _
        "[NoticeDate] [nchar](10) NULL," & _
        "[NoticePlace] [nvarchar](30) NULL," & _
        "[ReferenceNo] [nvarchar](50) NULL," & _
        "[DateUseByEmployer] [nchar](10) NULL," & _
        "[Witness1Name] [nvarchar](100) NULL," & _
        "[Witness1Address] [nvarchar](200) NULL," & _
        "[Witness2Name] [nvarchar](100) NULL," & _
        "[Witness2Address] [nvarchar](200) NULL," & _
        "[DeclarationDate] [nchar](10) NULL," & _
        "[DeclarationPlace] [nvarchar](30) NULL," & _
        "[CAAddress1] [nvarchar](100) NULL," & _
        "[CAAddress2] [nvarchar](100) NULL," & _
        "[CAAddress3] [nvarchar](100) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EmployeeName] [nvarchar](100) NULL," & _
        "[PostWithSerialNo] [nvarchar](100) NULL," & _
        "[Department] [nvarchar](50) NULL," & _
        "[EmpAddress1] [nvarchar](50) NULL," & _
        "[EmpAddress2] [nvarchar](50) NULL," & _
        "[HusbandName] [nvarchar](100) NULL," & _
        "[EmployerName] [nvarchar](50) NULL," & _
        "[EmployerAddress1] [nvarchar](100) NULL," & _
        "[EmployerAddress2] [nvarchar](100) NULL" & _
        ") ON [PRIMARY]"

        ' If FormD already exists, this CREATE fails, the error is skipped, and FormE is attempted
        ' next. The existing FormD keeps its old column set, so editing this definition does not
        ' change databases where the table is already present.
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' In FormE, DeclarationPlace comes before DeclarationDate, the reverse of FormD. A
        ' positional INSERT cannot reuse one value list for both tables without swapping those two
        ' values.
        DBUpdatestring = "CREATE TABLE [dbo].[FormE](	" & _
        "[EmployeeId] [bigint] NOT NULL," & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[DateOfNoticeWithdrawl] [nchar](10) NULL," & _
        "[ReferenceNo] [nvarchar](50) NULL," & _
        "[DateOfNoticeRecording] [nchar](10) NULL," & _
        "[NoticeDate] [nchar](10) NULL," & _
        "[NoticePlace] [nvarchar](30) NULL," & _
        "[Witness1Name] [nvarchar](100) NULL," & _
        "[Witness1Address] [nvarchar](200) NULL," & _
        "[Witness2Name] [nvarchar](100) NULL," & _
        "[Witness2Address] [nvarchar](200) NULL," & _
        "[DeclarationPlace] [nvarchar](30) NULL," & _
        "[DeclarationDate] [nchar](10) NULL," & _
        "[CAAddress1] [nvarchar](100) NULL," & _
        "[CAAddress2] [nvarchar](100) NULL," & _
        "[CAAddress3] [nvarchar](100) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EmployerName] [nvarchar](100) NULL," & _
        "[EmployerAddress1] [nvarchar](50) NULL," & _
        "[EmployerAddress2] [nvarchar](50) NULL," & _
        "[EmployerAddress3] [nvarchar](50) NULL," & _
        "[EmployeeName] [nvarchar](50) NULL," & _
        "[PostWithSerialNo] [nvarchar](50) NULL," & _
        "[Department] [nvarchar](50) NULL," & _
        "[EmpAddress1] [nvarchar](50) NULL," & _
        "[EmpAddress2] [nvarchar](50) NULL," & _
        "[HusbandName] [nvarchar](100) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Village, Thana, SubDivision and PostOffice are separate nvarchar(50) columns, so each
        ' part of the address is capped at 50 characters. Longer input raises a truncation error
        ' on insert rather than being cut. A row holding only the two IDs is valid because every
        ' other column is nullable.
        DBUpdatestring = "CREATE TABLE [dbo].[FormF](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[DateOfExcludingEmployeesHusband] [nchar](10) NULL," & _
        "[EmpReligen] [nvarchar](30) NULL," & _
        "[Village] [nvarchar](50) NULL," & _
        "[Thana] [nvarchar](50) NULL," & _
        "[SubDivision] [nvarchar](50) NULL," & _
        "[PostOffice] [nvarchar](50) NULL," & _
        "[Witness1Name] [nvarchar](100) NULL," & _
        "[Witness1Address] [nvarchar](100) NULL," & _
        "[Witness2Name] [nvarchar](100) NULL," & _
        "[Witness2Address] [nvarchar](100) NULL," & _
        "[DeclarationPlace] [nvarchar](30) NULL," & _
        "[DeclarationDate] [nchar](10) NULL," & _
        "[ReferenceNo] [nvarchar](50) NULL," & _
        "[CertificateDate] [nchar](10) NULL," & _
        "[FiledDate] [nchar](10) NULL," & _
        "[AckDate] [nchar](10) NULL," & _
        "[AckPlace] [nvarchar](30) NULL," & _
        "[EmployeeName] [nvarchar](100) NULL," & _
        "[EmployeeSex] [nvarchar](50) NULL," & _
        "[MaritalStatus] [nvarchar](50) NULL," & _
        "[Department] [nvarchar](100) NULL," & _
        "[PostWithSerialNo] [nvarchar](100) NULL," & _
        "[AppointmentDate] [nchar](10) NULL," & _
        "[StatementDate] [nchar](10) NULL," & _
        "[StatementPlace] [nvarchar](30) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EmployerDesignation] [nvarchar](50) NULL," & _
        "[EstAddress1] [nvarchar](100) NULL," & _
        "[EstAddress2] [nvarchar](100) NULL," & _
        "[EstAddress3] [nvarchar](100) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' FormG declares DeductorID in the middle of the list, after AckDate, rather than second,
        ' so positional INSERTs must place it there. EmpSex is nchar(10): a 4-character value
        ' comes back with six trailing spaces and needs trimming before a .NET string comparison.
        DBUpdatestring = "CREATE TABLE [dbo].[FormG](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[WithEffectFromDate] [nchar](10) NULL," & _
        "[WithEffectInManner] [nvarchar](50) NULL," & _
        "[ExcludingHusbandDate] [nchar](10) NULL," & _
        "[EmpReligen] [nvarchar](20) NULL," & _
        "[Village] [nvarchar](50) NULL," & _
        "[Thana] [nvarchar](50) NULL," & _
        "[SubDivision] [nvarchar](50) NULL," & _
        "[PostOffice] [nvarchar](50) NULL," & _
        "[StatementDate] [nchar](10) NULL," & _
        "[StatementPlace] [nvarchar](50) NULL," & _
        "[Witness1Name] [nvarchar](100) NULL," & _
        "[Witness1Address] [nvarchar](100) NULL," & _
        "[Witness2Name] [nvarchar](100) NULL," & _
        "[Witness2Address] [nvarchar](100) NULL," & _
        "[DeclarationPlace] [nvarchar](50) NULL," & _
        "[DeclarationDate] [nchar](10) NULL," & _
        "[ReferenceNo] [nvarchar](50) NULL," & _
        "[CertificateDate] [nchar](10) NULL," & _
        "[NominationForm] [nvarchar](10) NULL," & _
        "[ReceivedDate] [nchar](10) NULL," & _
        "[AckDate] [nchar](10) NULL," & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[Prefix] [nchar](10) NULL," & _
        "[EmployeeName] [nvarchar](100) NULL," & _
        "[EmpSex] [nchar](10) NULL," & _
        "[EmpMaritalStatus] [nvarchar](10) NULL," & _
        "[Department] [nvarchar](50) NULL," & _
        "[PostWithSerialNo] [nvarchar](100) NULL," & _
        "[District] [nvarchar](50) NULL," & _
        "[State] [nvarchar](50) NULL," & _
        "[AppointmentDate] [nchar](10) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EstAddress1] [nvarchar](100) NULL," & _
        "[EstAddress2] [nvarchar](100) NULL," & _
        "[EstAddress3] [nvarchar](100) NULL," & _
        "[EmployerDesignation] [nvarchar](50) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' ModificationDetails allows 300 characters, the widest limit in this table.
        ' StatementPlace is only nvarchar(20), so a 21-character place name is rejected with a
        ' truncation error.
        DBUpdatestring = "CREATE TABLE [dbo].[FormH](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[NominationFiledDate] [nchar](10) NULL," & _
        "[ReferenceNo] [nvarchar](50) NULL," & _
        "[NomineeRecordedDate] [nchar](10) NULL," & _
        "[ModifiedReferenceNo] [nvarchar](50) NULL," & _
        "[ModifiedDate] [nchar](10) NULL," & _
        "[ModificationDetails] [nvarchar](300) NULL," & _
        "[EmpReligen] [nvarchar](20) NULL," & _
        "[Witness1Name] [nvarchar](100) NULL," & _
        "[Witness1Address] [nvarchar](100) NULL," & _
        "[Witness2Name] [nvarchar](100) NULL," & _
        "[Witness2Address] [nvarchar](100) NULL," & _
        "[NominationForm] [nchar](10) NULL," & _
        "[ReceivedDate] [nchar](10) NULL," & _
        "[EmpSex] [nchar](10) NULL," & _
        "[MaritalStatus] [nvarchar](20) NULL," & _
        "[PostWithSerialNo] [nvarchar](50) NULL," & _
        "[Department] [nvarchar](50) NULL," & _
        "[EmpAddress] [nvarchar](200) NULL," & _
        "[AppointmentDate] [nchar](10) NULL," & _
        "[StatementDate] [nchar](10) NULL," & _
        "[StatementPlace] [nvarchar](20) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EstAddress1] [nvarchar](100) NULL," & _
        "[EstAddress2] [nvarchar](100) NULL," & _
        "[EstAddress3] [nvarchar](100) NULL," & _
        "[EmployerDesignation] [nvarchar](50) NULL," & _
        "[CertificateDate] [nchar](10) NULL," & _
        "[AckDate] [nchar](10) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' WitnessDetails is nvarchar(max) and so has no practical length limit, unlike the other
        ' text columns here. Duration and amount values such as TotalPeriodOfService are free text
        ' of up to 20 characters, and the schema enforces no format for them.
        DBUpdatestring = "CREATE TABLE [dbo].[FormI](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[WithEffectFrom] [nchar](10) NULL," & _
        "[AmountOfWages] [nvarchar](20) NULL," & _
        "[AmountOfGratuityClaimed] [nvarchar](20) NULL," & _
        "[CausesOfTermination] [nvarchar](50) NULL," & _
        "[NatureOfDisease] [nvarchar](100) NULL," & _
        "[PaymentMadeIn] [nvarchar](50) NULL," & _
        "[WitnessDetails] [nvarchar](max) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EstAddress1] [nvarchar](100) NULL," & _
        "[EstAddress2] [nvarchar](100) NULL," & _
        "[EstAddress3] [nvarchar](100) NULL," & _
        "[EmployeeName] [nvarchar](100) NULL," & _
        "[EmpAddress1] [nvarchar](100) NULL," & _
        "[EmpAddress2] [nvarchar](100) NULL," & _
        "[Department] [nvarchar](50) NULL," & _
        "[PostWithSerialNo] [nvarchar](50) NULL," & _
        "[AppointmentDate] [nchar](10) NULL," & _
        "[TotalPeriodOfService] [nvarchar](20) NULL," & _
        "[TerminationDate] [nchar](10) NULL," & _
        "[ApplicationDate] [nchar](10) NULL," & _
        "[ApplicationPlace] [nvarchar](20) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' TotalYearsofService and TotalMonthOfService are nchar(2), so 35 fits but 100 does not. A
        ' single digit such as 7 is stored as '7 ' with one trailing space.
        DBUpdatestring = "CREATE TABLE [dbo].[FormJ](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[ApplicantMaritalStatus] [nvarchar](20) NULL," & _
        "[TotalWages] [nvarchar](20) NULL," & _
        "[GratuityPayableToEmployee] [nvarchar](20) NULL," & _
        "[CausesOfTermination] [nvarchar](50) NULL," & _
        "[DateOfDeathOfEmployee] [nchar](10) NULL," & _
        "[EvidenceOfDeath] [nvarchar](200) NULL," & _
        "[ReferenceNo] [nvarchar](50) NULL," & _
        "[SuperannuationOn] [nvarchar](50) NULL," & _
        "[GratuityPayableDate] [nchar](10) NULL," & _
        "[WithEffectFrom] [nchar](10) NULL," & _
        "[ShareOfGratuityClaim] [nvarchar](50) NULL," & _
        "[PaymentMadeIn] [nvarchar](50) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EstAddress] [nvarchar](200) NULL," & _
        "[EmployeeName] [nvarchar](100) NULL," & _
        "[EmpMaritalStatus] [nvarchar](20) NULL," & _
        "[EmpDepartment] [nvarchar](50) NULL," & _
        "[PostWithSerialNo] [nvarchar](50) NULL," & _
        "[AppointmentDate] [nchar](10) NULL," & _
        "[TerminationDate] [nchar](10) NULL," & _
        "[TotalYearsofService] [nchar](2) NULL," & _
        "[TotalMonthOfService] [nchar](2) NULL," & _
        "[ApplicantName] [nvarchar](100) NULL," & _
        "[ApplicantAddress] [nvarchar](200) NULL," & _
        "[Relationship] [nvarchar](50) NULL," & _
        "[EmployeeOf] [nvarchar](100) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' FormK stores TotalWages, GratuityPayableToEmployee and PaymentMadeIn as nchar(10), while
        ' FormJ uses nvarchar for the first two. An amount written as '1234567.50' (10 characters)
        ' fits exactly; '12345678.50' (11) is rejected.
        DBUpdatestring = "CREATE TABLE [dbo].[FormK](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[EmployeeReligen] [nvarchar](20) NULL," & _
        "[TotalWages] [nchar](10) NULL," & _
        "[GratuityPayableToEmployee] [nchar](10) NULL," & _
        "[CausesOfTermination] [nchar](20) NULL," & _
        "[DateOfDeath] [nchar](10) NULL," & _
        "[EvidenceOfDeath] [nvarchar](200) NULL," & _
        "[SuperannuationOn] [nchar](10) NULL," & _
        "[GratuityPayableDate] [nchar](10) NULL," & _
        "[WithEffectFrom] [nchar](10) NULL," & _
        "[ApplicantName] [nvarchar](100) NULL," & _
        "[ApplicantAddress] [nvarchar](100) NULL," & _
        "[ApplicantMaritalStatus] [nvarchar](20) NULL," & _
        "[ApplicantReligen] [nvarchar](50) NULL," & _
        "[ApplicantRelationWithEmployee] [nvarchar](20) NULL," & _
        "[BasisOfClaim] [nvarchar](50) NULL," & _
        "[EvidenceOfClaim] [nvarchar](100) NULL," & _
        "[PercentageOfGratuityClaimed] [nchar](10) NULL," & _
        "[PaymentMadeIn] [nchar](10) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EstAddress] [nvarchar](200) NULL," & _
        "[EmployeeOf] [nvarchar](200) NULL," & _
        "[EmpMaritalStatus] [nvarchar](20) NULL," & _
        "[Department] [nvarchar](50) NULL," & _
        "[PostWithSerialNo] [nvarchar](50) NULL," & _
        "[AppointmentDate] [nchar](10) NULL," & _
        "[TerminationDate] [nchar](10) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' FormL is the only table in this sub whose DeductorID accepts NULL, so its rows may exist
        ' without a deductor. LegalHeirOf and EmployeeOf are nchar(100), so every stored value is
        ' padded with spaces to 100 characters.
        DBUpdatestring = "CREATE TABLE [dbo].[FormL](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[DeductorID] [bigint] NULL," & _
        "[ApplicantName] [nvarchar](100) NULL," & _
        "[ApplicantAddress] [nvarchar](100) NULL," & _
        "[GratuityAmount] [nchar](10) NULL," & _
        "[NominationMadeBy] [nvarchar](100) NULL," & _
        "[NomineeMadeDate] [nchar](10) NULL," & _
        "[NomineeRecordedIn] [nvarchar](100) NULL," & _
        "[LegalHeirOf] [nchar](100) NULL," & _
        "[EmployeeOf] [nchar](100) NULL," & _
        "[CallingPlace] [nchar](20) NULL," & _
        "[CallingDate] [nchar](10) NULL," & _
        "[CallingTime] [nchar](10) NULL," & _
        "[PaymentMode] [nchar](20) NULL," & _
        "[PostalMoneyOrderBy] [nvarchar](100) NULL," & _
        "[TotalYears] [nchar](10) NULL," & _
        "[TotalWages] [nchar](20) NULL," & _
        "[GratuityPayableProportion] [nchar](10) NULL," & _
        "[AmountPayable] [nchar](20) NULL," & _
        "[TotalMonths] [nchar](10) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' FormM begins with DeductorID and places EmployeeID fourth, after
        ' ReasonsOfRejectingClaim. That column is nvarchar(max), so it accepts text of any length.
        DBUpdatestring = "CREATE TABLE [dbo].[FormM](	" & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[ApplicationForm] [nchar](10) NULL," & _
        "[ReasonsOfRejectingClaim] [nvarchar](max) NULL," & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[ApplicantName] [nvarchar](100) NULL," & _
        "[ApplicantAddress1] [nvarchar](100) NULL," & _
        "[ApplicantAddress2] [nvarchar](100) NULL," & _
        "[EstablishmentName] [nvarchar](100) NULL," & _
        "[EstAddress1] [nvarchar](100) NULL," & _
        "[EstAddress2] [nvarchar](100) NULL," & _
        "[EstAddress3] [nvarchar](100) NULL," & _
        "[AplicationDate] [nchar](10) NULL," & _
        "[ApplicationPlace] [nvarchar](50) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' FormN records two notices, each as a NoticeDate, UnderClause and Rule group with suffix
        ' 1 or 2, so a third notice would need new columns. Amounts such as TotalWages are
        ' nvarchar(20) text, so a value like '150000' must be converted before arithmetic.
        DBUpdatestring = "CREATE TABLE [dbo].[FormN](	" & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[Application] [nvarchar](20) NULL," & _
        "[ApplicantIs] [nvarchar](20) NULL," & _
        "[ApplicantName] [nvarchar](100) NULL," & _
        "[ApplicantAddress1] [nvarchar](100) NULL," & _
        "[SuperannuationOn] [nvarchar](50) NULL," & _
        "[Resignation] [nvarchar](20) NULL," & _
        "[ResignationOn] [nvarchar](20) NULL," & _
        "[TotalPeriodOfService] [nvarchar](20) NULL," & _
        "[ContineousService] [nvarchar](20) NULL," & _
        "[WithEffectFrom] [nchar](10) NULL," & _
        "[DeathDate] [nchar](10) NULL," & _
        "[DateOfSubmittion] [nchar](10) NULL," & _
        "[NoticeDate1] [nchar](10) NULL," & _
        "[UnderClause1] [nvarchar](20) NULL," & _
        "[Rule1] [nvarchar](20) NULL," & _
        "[NoticeDate2] [nchar](10) NULL," & _
        "[UnderClause2] [nvarchar](20) NULL," & _
        "[Rule2] [nvarchar](20) NULL," & _
        "[BasisOfClaim] [nvarchar](20) NULL," & _
        "[CausesOfTermination] [nvarchar](20) NULL," & _
        "[TotalGratuityPayable] [nvarchar](20) NULL," & _
        "[AmountOfGrauityClaimed] [nvarchar](20) NULL," & _
        "[TotalWages] [nvarchar](20) NULL," & _
        "[ReferenceNo] [nvarchar](50) NULL," & _
        "[NomineeRecordingDate] [nchar](10) NULL," & _
        "[LegalHeirWitness] [nvarchar](100) NULL," & _
        "[CausesOfDeath] [nvarchar](100) NULL," & _
        "[DeathWitness] [nvarchar](200) NULL," & _
        "[PercentageOfGratuityPayableToNominee] [nvarchar](50) NULL," & _
        "[ApplicantAddress2] [nvarchar](100) NULL," & _
        "[EmployeeName] [nvarchar](100) NULL," & _
        "[EmpAddress1] [nvarchar](100) NULL," & _
        "[EmpAddress2] [nvarchar](100) NULL," & _
        "[EmpMaritalStatus] [nvarchar](20) NULL," & _
        "[Department] [nvarchar](50) NULL," & _
        "[PostWithSerialNo] [nvarchar](50) NULL," & _
        "[AppointmentDate] [nchar](10) NULL," & _
        "[TerminationDate] [nchar](10) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' FormO splits a date into day, month and year columns. AppearingDay is nchar(3), so a
        ' two-digit day gains one trailing space; AppearingYear is nchar(5), so a four-digit year
        ' also gains one; AppearingMonth is nvarchar(20) and stays unpadded. Names and the
        ' employer address are nvarchar(max).
        DBUpdatestring = "CREATE TABLE [dbo].[FormO](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[ApplicantIs] [nvarchar](50) NULL," & _
        "[ApplicantName] [nvarchar](max) NULL," & _
        "[AppearingDay] [nchar](3) NULL," & _
        "[AppearingMonth] [nvarchar](20) NULL," & _
        "[AppearingYear] [nchar](5) NULL," & _
        "[AppearingTime] [nchar](5) NULL," & _
        "[AppearingSession] [nvarchar](20) NULL," & _
        "[AppearingPlace] [nchar](20) NULL," & _
        "[SealDay] [nchar](3) NULL," & _
        "[SealMonth] [nvarchar](20) NULL," & _
        "[SealYear] [nchar](5) NULL," & _
        "[EmployeeName] [nvarchar](max) NULL," & _
        "[EmployerName] [nvarchar](max) NULL," & _
        "[EmployerAddress] [nvarchar](max) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' FormP declares DeductorID last. AppearingDay through AppearingSession are all nchar(10),
        ' unlike FormO's mix of widths, so the same value can come back padded differently from
        ' the two tables.
        DBUpdatestring = "CREATE TABLE [dbo].[FormP](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[Name] [nvarchar](100) NULL," & _
        "[Address] [nvarchar](100) NULL," & _
        "[OnBehalfOf] [nvarchar](100) NULL," & _
        "[ClaimForGratuityBy] [nvarchar](100) NULL," & _
        "[ClaimForGratuityFrom] [nchar](20) NULL," & _
        "[AppearingDay] [nchar](10) NULL," & _
        "[AppearingMonth] [nchar](10) NULL," & _
        "[AppearingYear] [nchar](10) NULL," & _
        "[AppearingTime] [nchar](10) NULL," & _
        "[AppearingSession] [nchar](10) NULL," & _
        "[ListOfDocuments] [nvarchar](300) NULL," & _
        "[DeductorID] [bigint] NOT NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Each step of a claim gets its own nchar(10) date column: application, hearing, notice,
        ' appeal, final notice, payment and recovery. One row therefore holds a whole claim's
        ' timeline, and any step not yet reached stays NULL. FindingsWithDate is nchar(20).
        DBUpdatestring = "CREATE TABLE [dbo].[FormQ](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[SerialNo] [nchar](20) NULL," & _
        "[AmountOfGratuityClaimed] [nvarchar](50) NULL," & _
        "[FindingsWithDate] [nchar](20) NULL," & _
        "[AmountAwarded] [nvarchar](50) NULL," & _
        "[CostAwarded] [nvarchar](50) NULL," & _
        "[Decision] [nvarchar](50) NULL," & _
        "[OtherRemarks] [nvarchar](50) NULL," & _
        "[ApplicationDate] [nchar](10) NULL," & _
        "[HearingDate] [nchar](10) NULL," & _
        "[NoticeIssuedDate] [nchar](10) NULL," & _
        "[AppealDate] [nchar](10) NULL," & _
        "[IssueOfFinalNoticeDate] [nchar](10) NULL," & _
        "[GratuityPaymentDate] [nchar](10) NULL," & _
        "[PaymentMode] [nchar](20) NULL," & _
        "[GratuityRecoveryReceiptDate] [nchar](10) NULL," & _
        "[RecoveryCertificateIssueDate] [nchar](10) NULL," & _
        "[RecoveryDate] [nchar](10) NULL," & _
        "[ApplicantName] [nvarchar](100) NULL," & _
        "[ApplicantAddress1] [nvarchar](100) NULL," & _
        "[ApplicantAddress2] [nvarchar](100) NULL," & _
        "[EmployerName] [nvarchar](100) NULL," & _
        "[EmployerAddress1] [nvarchar](100) NULL," & _
        "[EmployerAddress2] [nvarchar](100) NULL," & _
        "[EmployerAddress3] [nvarchar](100) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' FormR stores AmountDirectToPay as nchar(10), while FormS uses nvarchar(20) for the same
        ' column name. An amount longer than 10 characters fits in FormS but not in FormR.
        DBUpdatestring = "CREATE TABLE [dbo].[FormR](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[ApplicantName] [nvarchar](100) NULL," & _
        "[HearingDate] [nchar](10) NULL," & _
        "[PaymentOfGratuity] [nchar](10) NULL," & _
        "[AmountDirectToPay] [nchar](10) NULL," & _
        "[SealDay] [nchar](10) NULL," & _
        "[SealMonth] [nchar](10) NULL," & _
        "[SealYear] [nchar](10) NULL," & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[EmployerName] [nvarchar](100) NULL," & _
        "[EmployerAddress] [nvarchar](100) NULL," & _
        "[ApplicantOf] [nvarchar](100) NULL," & _
        "[AnEmployee] [nvarchar](100) NULL," & _
        "[EmployeeName] [nvarchar](100) NULL," & _
        "[ApplicantIs] [nvarchar](20) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' NoticeGivenDate is nchar(20), twice the width used for dates in most of these tables, so
        ' a 10-character date is padded with ten spaces.
        DBUpdatestring = "CREATE TABLE [dbo].[FormS](	" & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[NoticeGivenDate] [nchar](20) NULL," & _
        "[MakePayment] [nvarchar](50) NULL," & _
        "[NamePrefix1] [nchar](10) NULL," & _
        "[ApplicantName] [nvarchar](100) NULL," & _
        "[AmountPaid] [nvarchar](20) NULL," & _
        "[AmountDirectToPay] [nvarchar](20) NULL," & _
        "[SealDay] [nchar](10) NULL," & _
        "[SealMonth] [nchar](10) NULL," & _
        "[SealYear] [nchar](10) NULL," & _
        "[EmployerName] [nvarchar](100) NULL," & _
        "[EmployerAddress] [nvarchar](100) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' FormT uses nvarchar(10) for its dates and also for GratuityPayable and GratuityRecovery,
        ' so those amounts are limited to 10 characters. ApplicantIs is nchar(20) here but
        ' nvarchar(20) in FormR.
        DBUpdatestring = "CREATE TABLE [dbo].[FormT](	" & _
        "[EmployeeID] [bigint] NOT NULL," & _
        "[DeductorID] [bigint] NOT NULL," & _
        "[ApplicantName] [nvarchar](100) NULL," & _
        "[ApplicantAddress] [nvarchar](100) NULL," & _
        "[Application] [nvarchar](50) NULL," & _
        "[ApplicationDate] [nvarchar](10) NULL," & _
        "[NoticeDate] [nvarchar](10) NULL," & _
        "[UnderRule] [nvarchar](10) NULL," & _
        "[GratuityPayable] [nvarchar](10) NULL," & _
        "[Section] [nvarchar](10) NULL," & _
        "[GratuityRecovery] [nvarchar](10) NULL," & _
        "[ApplicantIs] [nchar](20) NULL," & _
        "[EmployerName] [nvarchar](100) NULL," & _
        "[EmployerAddress] [nvarchar](100) NULL," & _
        "[EmployeeName] [nvarchar](100) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' Every row carries EmployeeID, DeductorID and NomineeID, all NOT NULL, but no key
        ' prevents two rows from sharing the same NomineeID. NomineeGratuityProportion is free
        ' text, so nothing here checks that one employee's proportions add up to any total.
        ' NomineeAge allows three characters, for example '100'.
        DBUpdatestring = "CREATE TABLE [dbo].[GratuityNomineeDetails](" & _
         "[EmployeeID] [bigint] NOT NULL," & _
         "[DeductorID] [bigint] NOT NULL," & _
         "[NomineeID] [bigint] NOT NULL," & _
         "[NomineeName] [nvarchar](100) NULL," & _
         "[NomineeAddress] [nvarchar](100) NULL," & _
         "[NomineeRelationship] [nvarchar](20) NULL," & _
         "[NomineeAge] [nvarchar](3) NULL," & _
         "[NomineeGratuityProportion] [nvarchar](10) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "CREATE TABLE [dbo].[GratuityNomineeDetails](" & _
         "[EmployeeID] [bigint] NOT NULL," & _
         "[DeductorID] [bigint] NOT NULL," & _
         "[NomineeID] [bigint] NOT NULL," & _
         "[NomineeName] [nvarchar](100) NULL," & _
         "[NomineeAddress] [nvarchar](100) NULL," & _
         "[NomineeRelationship] [nvarchar](20) NULL," & _
         "[NomineeAge] [nvarchar](3) NULL," & _
         "[NomineeGratuityProportion] [nvarchar](10) NULL" & _
        ") ON [PRIMARY]"

        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' Adds a nullable float column to an existing table. Rows already present get NULL, so
        ' readers must handle DBNull. The brackets are required because the table name contains
        ' spaces. If the column already exists, the ALTER fails and the error is skipped.
        DBUpdatestring = "Alter table [Employee TDS Computation Details] Add Investment80CCE float Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' Deleting every row first means that, when both statements succeed, DatabaseVersion ends
        ' with only the row inserted next, replacing whatever version was stored before.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        ' The two statements go to the server as one batch separated by a line break. The Insert
        ' has no column list, so its four values must line up with the table's columns in order:
        ' the version text, 12, 1 and a product name string. Adding a column to DatabaseVersion
        ' would make this Insert fail.
        DBUpdatestring += vbCrLf & "Insert Into [DatabaseVersion] Values ('12.1.0',12,1,'TaxPro EnterPrize')"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' This runs even when earlier statements in the sub failed, so the stored version alone
        ' does not show that every table above was created.
        DBUpdateCommand.ExecuteNonQuery()

    End Sub

End Module
