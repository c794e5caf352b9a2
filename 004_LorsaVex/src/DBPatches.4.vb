' Upgrades the SQL Server database reached through cnTpForms to a newer schema, and then records
' the new version. Every statement goes through the shared module variables
' DBUpdatestring/DBUpdateCommand or strSQL/sqlCmdTPForms/sqlReaderTPForms, and each is rebuilt
' before it runs. Most steps are plain DDL. Three table creations are guarded by a sys.Tables
' lookup and copy existing data: allowance formulas move into [Allowance Formulae List], and
' per-row allowance amounts in [Pay Scale Range] are pivoted into one column per allowance in [Pay
' Scales List]. [Brancwise Pay Scale] then copies those allowance columns, so it must be built
' after [Pay Scales List], and the version row is written last.
Partial Module DBPatches

    ''Function To Upgradation Of Database From 8.5.0 To 8.6.0 --------- Start
    Public Sub UpdateDatabaseFrom850To860()
        ' Any statement that raises an error is skipped, and execution continues with the next
        ' one. Re-running an Alter Table Add or Create Table on an object that already exists
        ' therefore fails silently and does not stop the later steps or the version update.
        On Error Resume Next
        'Add Field to Deductor Salary structure
        DBUpdatestring = "Alter Table [Deductor Salary Structure] Add [FixedAllowanceStatus] [bit] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        ' A CommandTimeout of 0 removes the client-side time limit, so long DDL or data copies are
        ' not cut off.
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'Create New Table Allowance Slabs
        DBUpdatestring = "Create Table [Allowance Slabs] ([DeductorAssesseeNo] [bigint] Null,[Period] [nchar] (10) Null,[SlabAlliwance] [nvarchar] (50) Null, " & _
                        "[AllFrom] [float] Null,[AllTo] [float] Null,[AllPayable] [float] Null,[SlabOnAllowance] [nvarchar] (50) Null,[RowNo] [int] Null, " & _
                        "[SlabDate] [datetime] Null)"
        ' This Create Table has no existence check and depends on On Error Resume Next when the
        ' table is already present.
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'Create New Table Master Data Info Log
        DBUpdatestring = "Create Table [MasterInfoLog] ([DeductorAssesseeNo] [bigint] Null,[MasterDataType] [smallint] Null,[MasterInfoID] [bigint] Null," & _
                        "[EntryDate] [datetime] NUll)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'Create New Table Employee Request
        DBUpdatestring = "Create Table [Employee Request] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[RequestID] [bigint] Null,[RequestTypeID] [bigint] Null," & _
            "[LeaveType] [nvarchar] (50) Null,[NoOfDay] [int] Null,[DateFrom] [Datetime] Null,[DateTo] [datetime] Null,[InTime] [datetime] Null,[OutTime] [datetime] Null," & _
            "[Remark] [ntext] Null,[Responsibility] [ntext] Null,[ExtraWorkDate] [datetime] Null,[COffLeave] [datetime] Null,[RequestDate] [datetime] Null,[OptionalHoliday] [Ntext] Null," & _
            "[ApproveStatus] [smallint] Null,[ApproveON] [smalldatetime] Null,[ApproveBY] [ntext] Null,[ApprovalRemark] [ntext] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'Create New Table Thoughts Collection
        DBUpdatestring = "Create Table [Thoughts Collection] ([ThoughtsID] [bigint] Null,[DeductorAssesseeNo] [bigint] Null,[DateForThoughts] [smalldatetime] Null," & _
                        "[ThoughtsDescription] [ntext] Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'Create New Table Employee Daily Attendance Details
        DBUpdatestring = "Create Table [Employee Daily Attendance Details] ([DeductorAssesseeNo] [bigint] Null,[EmployeeID] [bigint] Null,[AttendanceDate] [datetime] Null,[ShiftID] [bigint] Null,[RotationID] [bigint] Null, " & _
                        "[Branch] [nvarchar] (50) Null,[Designation] [nvarchar] (50) Null,[Department] [nvarchar] (70) Null,[Category] [nvarchar] (50) Null,[ShiftName] [nvarchar] (50) Null)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'Create Table [Allowance Formulae List]
        strSQL = "Select * From sys.Tables where name='Allowance Formulae List'"
        sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        ' ExecuteScalar returns Nothing when sys.Tables has no row with this name, so the table is
        ' created and back-filled only once. The Branch column added further down is attempted
        ' whether or not this block ran.
        If sqlCmdTPForms.ExecuteScalar Is Nothing Then
            DBUpdatestring = "Create Table [Allowance Formulae List] ([DeductorAssesseeNo] [bigint] Null,[Period] [nchar] (10) Null, " & _
                            " [Formula] [nvarchar] (50) Null,[PercentContribution] [float] Null,[Allowance] [nvarchar] (50),[FormulaDate] [datetime] Null)"
            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
            Dim da As New SqlClient.SqlDataAdapter
            Dim dsCod As New DataSet

            ' The join keeps salary structure rows whose assessee number and financial year match
            ' a row in [Deductor FY Range Info], which supplies StartingYear. Rows with neither a
            ' formula nor a percentage are filtered out here.
            strSQL = "Select A.AllFormula,A.AllPer,A.SalaryDetails,B.StartingYear,A.AssesseeNo,B.DeductorAssesseeNo,A.FinancialYear " & _
                        " From [Deductor Salary Structure] A ,[Deductor FY Range Info] B " & _
                        "Where A.AssesseeNo=B.DeductorAssesseeNo And   A.FinancialYear = B.FinancialYear  And (A.AllFormula Is Not Null Or A.AllPer Is Not Null)"
            da = New SqlClient.SqlDataAdapter(strSQL, cnTpForms)
            da.Fill(dsCod, "FormulaList")

            For Majs As Short = 0 To dsCod.Tables(0).Rows.Count - 1
                ' A row is copied only when SalaryDetails (the allowance name) is non-blank after
                ' trimming and either AllFormula is non-blank or AllPer is positive. A row with
                ' only AllPer = 0 and a blank formula is dropped.
                If Trim(IIf(IsDBNull(dsCod.Tables(0).Rows(Majs).Item("SalaryDetails")), "", dsCod.Tables(0).Rows(Majs).Item("SalaryDetails"))) <> "" Then
                    If Trim(IIf(IsDBNull(dsCod.Tables(0).Rows(Majs).Item("AllFormula")), "", dsCod.Tables(0).Rows(Majs).Item("AllFormula"))) <> "" _
                    Or Val(IIf(IsDBNull(dsCod.Tables(0).Rows(Majs).Item("AllPer")), 0, dsCod.Tables(0).Rows(Majs).Item("AllPer"))) > 0 Then


                        strSQL = "Insert Into [Allowance Formulae List] (DeductorAssesseeNo,Period,Formula,PercentContribution,Allowance,FormulaDate) Values " & _
                                 " (@DeductorAssesseeNo,@Period,@Formula,@PercentContribution,@Allowance,@FormulaDate)"
                        ' A new command is built for each row, so parameters from the previous
                        ' iteration never accumulate.
                        sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
                        sqlCmdTPForms.CommandTimeout = 0

                        sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = dsCod.Tables(0).Rows(Majs).Item("DeductorAssesseeNo")
                        Dim sM As String
                        ' A null StartingYear defaults to "MAR". The same variable first feeds the
                        ' Period text and is then reused for the date string.
                        sM = IIf(IsDBNull(dsCod.Tables(0).Rows(Majs).Item("StartingYear")), "MAR", dsCod.Tables(0).Rows(Majs).Item("StartingYear"))
                        ' Period is StartingYear, a comma, and the first four characters of
                        ' FinancialYear. For a FinancialYear beginning YYYY with StartingYear MAR,
                        ' this gives "MAR,YYYY", which fits the nchar(10) column.
                        sqlCmdTPForms.Parameters.Add("@Period", SqlDbType.NChar).Value = sM & "," & Left(dsCod.Tables(0).Rows(Majs).Item("FinancialYear"), 4)
                        ' The comparison ignores case. Every StartingYear other than MAR,
                        ' including values such as APR or any other text, takes the month-four
                        ' branch.
                        If UCase(sM) = "MAR" Then
                            sM = "01/03/" & Left(dsCod.Tables(0).Rows(Majs).Item("FinancialYear"), 4)
                        Else
                            sM = "01/04/" & Left(dsCod.Tables(0).Rows(Majs).Item("FinancialYear"), 4)
                        End If
                        sqlCmdTPForms.Parameters.Add("@Formula", SqlDbType.NVarChar).Value = IIf(IsDBNull(dsCod.Tables(0).Rows(Majs).Item("AllFormula")), "", dsCod.Tables(0).Rows(Majs).Item("AllFormula"))
                        sqlCmdTPForms.Parameters.Add("@PercentContribution", SqlDbType.Float).Value = IIf(IsDBNull(dsCod.Tables(0).Rows(Majs).Item("AllPer")), 0, dsCod.Tables(0).Rows(Majs).Item("AllPer"))
                        sqlCmdTPForms.Parameters.Add("@Allowance", SqlDbType.NVarChar).Value = IIf(IsDBNull(dsCod.Tables(0).Rows(Majs).Item("SalaryDetails")), "", dsCod.Tables(0).Rows(Majs).Item("SalaryDetails"))
                        ' FormulaDate is built from the "01/03/…" or "01/04/…" text in sM, parsed
                        ' by DateValue and reformatted before it is handed to the DateTime
                        ' parameter.
                        sqlCmdTPForms.Parameters.Add("@FormulaDate", SqlDbType.DateTime).Value = Format(DateValue(sM), "MM/dd/yyyy")

                        sqlCmdTPForms.ExecuteNonQuery()
                    End If
                End If
            Next
        End If

        'Add Field to Allowance Formulae List
        DBUpdatestring = "Alter Table [Allowance Formulae List] Add [Branch] [nvarchar] (100) Null"
        ' This Branch column is added after the back-fill, so copied rows get Null for Branch.
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'Add Field to Allowance Slabs
        DBUpdatestring = "Alter Table [Allowance Slabs] Add [Branch] [nvarchar] (100) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'Create Table Pay Scales List

        strSQL = "Select * From sys.Tables Where Name ='Pay Scales List'"
        sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0

        ' The whole pivot migration runs only when [Pay Scales List] does not yet exist. Its
        ' allowance columns are fixed by the distinct AllName values present at this moment.
        If sqlCmdTPForms.ExecuteScalar Is Nothing Then

            Dim daCod As New SqlClient.SqlDataAdapter
            Dim da As New SqlClient.SqlDataAdapter
            Dim dsCod As New DataSet
            Dim ds As New DataSet
            Dim sPal As String
            Dim sAssesseeName As Integer
            Dim sM As String


            sPal = ""
            ' Each distinct non-empty allowance name becomes one float column of the new table.
            strSQL = "Select Distinct AllName From [Pay Scale Range] Where AllName Is Not Null And AllName <> ''"

            da = New SqlClient.SqlDataAdapter(strSQL, cnTpForms)
            da.Fill(ds, "AllowanceList")
            For AamCnt = 0 To ds.Tables(0).Rows.Count - 1
                If sPal = "" Then
                    ' Names are wrapped in brackets with any "]" doubled, so names containing
                    ' spaces or brackets remain valid identifiers. Two names DA and HRA produce
                    ' "[DA] [float] Null ,[HRA] [float] Null ".
                    sPal = "[" & Replace(ds.Tables(0).Rows(AamCnt).Item(0).ToString, "]", "]]") & "] [float] Null "
                Else
                    sPal = sPal & ",[" & Replace(ds.Tables(0).Rows(AamCnt).Item(0).ToString, "]", "]]") & "] [float] Null "
                End If
            Next AamCnt

            ' The fixed columns come first. PayScaleID is an identity, and the primary key on
            ' DeductorAssesseeNo plus PayScaleName means each deductor can have only one row per
            ' pay scale name.
            strSQL = "Create Table [Pay Scales List] ([DeductorAssesseeNo] [bigint] Not Null,[PayScaleName] [nvarchar] (50) Not Null,[PayScaleID] [bigint] Identity (1,1), " & _
                        "[BasicPay] [float] Null,[SurchargeApplicable] [bit] Null,[Payscale] [nvarchar] (50) Null,[ScaleColor] [nvarchar] (50) Null," & _
                         "[IncrementSlab] [nvarchar] (50) Null,[ScaleFlag] [bit] Null "
            If sPal <> "" Then
                strSQL = strSQL & "," & sPal
            End If
            strSQL = strSQL & ", Constraint [PK_PAYSCALELIST] PRIMARY KEY CLUSTERED  (  [DeductorAssesseeNo] ASC, [PayScaleName] ASC  )WITH " & _
                "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"

            sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            ' Data is copied only when at least one allowance column was created, because each
            ' copied value targets such a column.
            If sPal <> "" Then
                ' Rows without a pay range or deductor, or with deductor 0, are skipped. The
                ' ordering groups all allowance rows of one deductor and pay range together.
                strSQL = "Select * From [Pay Scale Range] Where PayRange Is Not Null And PayRange <> '' And DeductorAssesseeNo Is Not Null And DeductorAssesseeNo <> 0 Order By DeductorAssesseeNo,PayRange"

                daCod = Nothing
                dsCod.Clear()
                daCod = New SqlClient.SqlDataAdapter(strSQL, cnTpForms)
                daCod.Fill(dsCod, "PayScale")

                For sAssesseeName = 0 To dsCod.Tables(0).Rows.Count - 1
                    ' The lookup compares upper-cased names on both sides, so pay ranges differing
                    ' only in case map to the same row.
                    strSQL = "Select PayScaleName From [Pay Scales List] Where DeductorAssesseeNo=@DeductorAssesseeNo And "
                    strSQL = strSQL & " Upper(PayScaleName)=@PayRange"
                    sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", dsCod.Tables(0).Rows(sAssesseeName).Item("DeductorAssesseeNo"))
                    sqlCmdTPForms.Parameters.AddWithValue("@PayRange", UCase(dsCod.Tables(0).Rows(sAssesseeName).Item("PayRange")))
                    ' sPal now holds the bracketed column name for this row's allowance. The full
                    ' column list held earlier has already been used in the Create Table.
                    sPal = "[" & Replace(dsCod.Tables(0).Rows(sAssesseeName).Item("AllName").ToString, "]", "]]") & "]"
                    sM = "@" & dsCod.Tables(0).Rows(sAssesseeName).Item("AllName")
                    ' The first source row for a deductor/pay range inserts the scale row together
                    ' with that row's allowance amount. Later rows for the same pair take the Else
                    ' branch and only set their own allowance column. For example, rows (deductor
                    ' 5, scale A, DA) and (deductor 5, scale A, HRA) yield one row with both [DA]
                    ' and [HRA] filled.
                    If sqlCmdTPForms.ExecuteScalar Is Nothing Then
                        ' ScaleFlag is written as the literal 1. Null SurchargeApplicable and
                        ' AllIncome become 0, and null text fields become empty strings.
                        strSQL = "Insert Into [Pay Scales List] (DeductorAssesseeNo,PayScaleName,BasicPay,SurchargeApplicable,Payscale,ScaleColor,IncrementSlab,ScaleFlag," & sPal & ")" & _
                                 " Values (@DeductorAssesseeNo,@PayScaleName,@BasicPay,@SurchargeApplicable,@Payscale,@ScaleColor,@IncrementSlab,1,@AllIncome)"
                        sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", dsCod.Tables(0).Rows(sAssesseeName).Item("DeductorAssesseeNo"))
                        sqlCmdTPForms.Parameters.AddWithValue("@PayScaleName", dsCod.Tables(0).Rows(sAssesseeName).Item("PayRange"))
                        sqlCmdTPForms.Parameters.AddWithValue("@BasicPay", dsCod.Tables(0).Rows(sAssesseeName).Item("BasicPay"))
                        sqlCmdTPForms.Parameters.AddWithValue("@SurchargeApplicable", IIf(IsDBNull(dsCod.Tables(0).Rows(sAssesseeName).Item("SurchargeApplicable")), 0, dsCod.Tables(0).Rows(sAssesseeName).Item("SurchargeApplicable")))
                        ' The destination Payscale column is filled from the source IncrementSlab,
                        ' and the destination IncrementSlab is filled from IncrementDuration.
                        sqlCmdTPForms.Parameters.AddWithValue("@Payscale", IIf(IsDBNull(dsCod.Tables(0).Rows(sAssesseeName).Item("IncrementSlab")), "", dsCod.Tables(0).Rows(sAssesseeName).Item("IncrementSlab")))
                        sqlCmdTPForms.Parameters.AddWithValue("@ScaleColor", IIf(IsDBNull(dsCod.Tables(0).Rows(sAssesseeName).Item("PayScaleColor")), "", dsCod.Tables(0).Rows(sAssesseeName).Item("PayScaleColor")))
                        sqlCmdTPForms.Parameters.AddWithValue("@IncrementSlab", IIf(IsDBNull(dsCod.Tables(0).Rows(sAssesseeName).Item("IncrementDuration")), "", dsCod.Tables(0).Rows(sAssesseeName).Item("IncrementDuration")))
                        sqlCmdTPForms.Parameters.AddWithValue("@AllIncome", IIf(IsDBNull(dsCod.Tables(0).Rows(sAssesseeName).Item("AllIncome")), 0, dsCod.Tables(0).Rows(sAssesseeName).Item("AllIncome")))
                        sqlCmdTPForms.ExecuteNonQuery()
                    Else
                        ' Only the column named by this row's AllName is updated. BasicPay and the
                        ' other fields keep the values from the first row of the pair.
                        strSQL = "Update [Pay Scales List] Set " & sPal & "=@AllIncome" & _
                                " Where " & " DeductorAssesseeNo=@DeductorAssesseeNo And Upper(PayScaleName)=@PayRange"
                        sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.Parameters.AddWithValue("@AllIncome", IIf(IsDBNull(dsCod.Tables(0).Rows(sAssesseeName).Item("AllIncome")), 0, dsCod.Tables(0).Rows(sAssesseeName).Item("AllIncome")))
                        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", dsCod.Tables(0).Rows(sAssesseeName).Item("DeductorAssesseeNo"))
                        sqlCmdTPForms.Parameters.AddWithValue("@PayRange", UCase(dsCod.Tables(0).Rows(sAssesseeName).Item("PayRange")))
                        sqlCmdTPForms.ExecuteNonQuery()
                    End If
                Next
            End If
        End If

        'Create Table Brancwise Pay Scale
        DBUpdatestring = "Select * From sys.Tables Where Name='Brancwise Pay Scale'"
        sqlCmdTPForms = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        ' The branch-wise table is created once and is not back-filled.
        If sqlCmdTPForms.ExecuteScalar Is Nothing Then
            Dim daC As New SqlClient.SqlDataAdapter
            Dim dsC As New DataSet
            Dim sPay As String
            sPay = ""
            ' The Not In list removes the fixed columns of [Pay Scales List], including Branch, so
            ' only the allowance columns remain. They are read from the live schema, which
            ' reflects the allowance columns created above or those of an existing table.
            strSQL = "Select  Column_name 'ColName' From INFORMATION_SCHEMA.COLUMNS Where Table_name='Pay Scales List' And " & _
                    "Column_name Not In ('DeductorAssesseeNo','PayScaleName','PayScaleID','BasicPay','SurchargeApplicable','Payscale', 'ScaleColor','IncrementSlab','ScaleFlag','Branch')"
            sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0


            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                While (sqlReaderTPForms.Read)
                    If sPay = "" Then
                        ' Column names are re-bracketed with "]" doubled, the same way the pay
                        ' scale columns were built.
                        sPay = "[" & Replace(sqlReaderTPForms.Item(0).ToString, "]", "]]") & "]" & " [float] Null"
                    Else
                        sPay = sPay & ",[" & Replace(sqlReaderTPForms.Item(0).ToString, "]", "]]") & "]" & " [float] Null"
                    End If
                End While
            End If
            ' The reader must be closed before the next command runs on the same connection, since
            ' an open DataReader blocks other commands on that connection unless multiple active
            ' result sets are enabled.
            sqlReaderTPForms.Close()

            ' With no allowance columns found, the table gets only the three key columns, and the
            ' closing parenthesis is appended in either branch.
            DBUpdatestring = "Create Table [Brancwise Pay Scale] ([DeductorAssesseeNo] [bigint] Null, [Branch] [nvarchar] (100) Null,[PayScaleID] [bigint] Null"
            If sPay <> "" Then
                DBUpdatestring = DBUpdatestring & "," & sPay & ")"
            Else
                DBUpdatestring = DBUpdatestring & ")"
            End If

            DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If

        'Add Field to Employee Loan Intstallment details
        DBUpdatestring = "Alter Table [Employee Loan Intstallment details] Add [LDate] [nchar] (10) Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'Add Field to Loan Adjustment Details
        DBUpdatestring = "Alter Table [Loan Adjustment Details] Add [LoanName] [nvarchar] (150) Null "
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'Add Field to Monthly Salary Details
        DBUpdatestring = "Alter Table [Monthly Salary Details] Add [Wages] [float] Null"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        ' The version table is emptied and then refilled, so it keeps a single row. This runs even
        ' if earlier steps failed, because errors are skipped.
        DBUpdatestring = "Delete From [DatabaseVersion]"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' The stored version becomes '9.0.0' with Major 9 and Minor 0.
        DBUpdatestring = "Insert Into [DatabaseVersion] (Version,Major,Minor) Values ('9.0.0',9,0)"
        DBUpdateCommand = New SqlClient.SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub
    ''Function To Upgradation Of Database From 8.5.0 To 8.6.0 --------- End
End Module
