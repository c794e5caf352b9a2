' Brings an existing SQL Server database schema up to date through the shared connection
' cnTpForms, reusing the module-level variables DBUpdatestring, DBUpdateCommand, strSQL and
' sqlCmdTPForms for each step. Most steps either ask INFORMATION_SCHEMA.COLUMNS whether a column
' exists and add it only when it is missing, or issue Alter/Create statements outright. Both
' methods run under On Error Resume Next, so a failing statement is skipped and the next one still
' runs. Each method ends by replacing the contents of [DatabaseVersion]. With Option Strict Off,
' the Object values returned by IIf and by data rows are compared and switched on through late
' binding.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data.OleDb

Imports System.Data.SqlClient

Imports System.Globalization.CultureInfo
Partial Module DBPatches

    ''' <summary>
    ''' Adds PT state, branch, interest and attendance columns, creates [Report Structure Settings],
    ''' backfills data where a column was just added, and then rewrites the version row.
    ''' </summary>
    Public Sub UpdateDatabaseFrom920to921()
        ' Any statement that raises is skipped and execution goes on to the next line. This is
        ' what lets the unguarded Alter Table and Create Table calls below run again on a database
        ' that already has those objects.
        On Error Resume Next

        'Table- [Deductor PT Reg Details]
        ' If PTState Column does not exist then Add PTState Column In [Deductor PT Reg Details] Table
        DBUpdatestring = "Select Column_name 'Column Name',Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='Deductor PT Reg Details' And Column_name='PTState'"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' Starting from DBNull.Value matters. If ExecuteScalar raises, the assignment is skipped,
        ' colFound is not Nothing, and the add-and-backfill block is bypassed instead of being run
        ' blindly.
        Dim colFound As Object = DBNull.Value
        ' ExecuteScalar returns the first column of the first row, or Nothing when the query
        ' returns no rows. So Nothing here means PTState is absent.
        colFound = DBUpdateCommand.ExecuteScalar
        If colFound Is Nothing Then
            'Column added here [Deductor PT Reg Details].....
            Dim da As New SqlDataAdapter
            Dim ds As New DataSet
            Dim i As Integer
            DBUpdatestring = "Alter Table [Deductor PT Reg Details] Add [PTState] [nvarchar] (50) Null"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
            ' Loads every deductor with a non-null, nonzero id. Its OfficeStatus picks which
            ' source table supplies the new PT rows for that deductor's AssesseeNo.
            strSQL = "Select DeductorId,AssesseeNo,OfficeStatus,State From [DeductorInfo] Where DeductorId Is Not Null And DeductorId <> 0 "
            da = New SqlDataAdapter(strSQL, cnTpForms)
            da.Fill(ds, "OrgList")
            strSQL = ""
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' A null OfficeStatus is treated as 2, so it falls into Case Else along with any
                ' other value that is neither 0 nor 1.
                Select Case IIf(IsDBNull(ds.Tables(0).Rows(i).Item("OfficeStatus")), 2, ds.Tables(0).Rows(i).Item("OfficeStatus"))
                    Case 0
                        If strSQL = "" Then
                            ' For status 0, the new rows take PTState from [Employee Branch
                            ' Info].State and the registration fields from the existing [Deductor
                            ' PT Reg Details] rows of the same assessee.
                            strSQL = "Insert Into [Deductor PT Reg Details] (DeductorAssesseeNo,PTState,BSTRCNo,EnrollmentCertificateNo,RegDate,ProffessionalTaxRegNo) (Select A.DeductorAssesseeNo,A.State,B.BSTRCNo,B.EnrollmentCertificateNo,B.RegDate,B.ProffessionalTaxRegNo From [Employee Branch Info] A,[Deductor PT Reg Details] B Where A.DeductorAssesseeNo=B.DeductorAssesseeNo And A.DeductorAssesseeNo=" & ds.Tables(0).Rows(i).Item("AssesseeNo").ToString & ")"
                        Else
                            ' Each further statement is appended after a CR LF, so all inserts are
                            ' sent to the server as one batch once the loop has finished.
                            strSQL = strSQL & Chr(13) & Chr(10) & "Insert Into [Deductor PT Reg Details] (DeductorAssesseeNo,PTState,BSTRCNo,EnrollmentCertificateNo,RegDate,ProffessionalTaxRegNo) (Select A.DeductorAssesseeNo,A.State,B.BSTRCNo,B.EnrollmentCertificateNo,B.RegDate,B.ProffessionalTaxRegNo From [Employee Branch Info] A,[Deductor PT Reg Details] B Where A.DeductorAssesseeNo=B.DeductorAssesseeNo And A.DeductorAssesseeNo=" & ds.Tables(0).Rows(i).Item("AssesseeNo").ToString & ")"
                        End If
                    Case 1
                        If strSQL = "" Then
                            ' For status 1, the registration fields come from [Deductor Sub Branch
                            ' List] instead, again paired with each branch state from [Employee
                            ' Branch Info].
                            strSQL = "Insert Into [Deductor PT Reg Details] (DeductorAssesseeNo,PTState,BSTRCNo,EnrollmentCertificateNo,RegDate,ProffessionalTaxRegNo) (Select A.DeductorAssesseeNo,A.State,B.BSTRCNo,B.EnrollmentCertificateNo,B.RegDate,B.ProffessionalTaxRegNo From [Employee Branch Info] A,[Deductor Sub Branch List] B Where A.DeductorAssesseeNo=B.DeductorAssesseeNo And A.DeductorAssesseeNo=" & ds.Tables(0).Rows(i).Item("AssesseeNo").ToString & ")"
                        Else
                            strSQL = strSQL & Chr(13) & Chr(10) & "Insert Into [Deductor PT Reg Details] (DeductorAssesseeNo,PTState,BSTRCNo,EnrollmentCertificateNo,RegDate,ProffessionalTaxRegNo) (Select A.DeductorAssesseeNo,A.State,B.BSTRCNo,B.EnrollmentCertificateNo,B.RegDate,B.ProffessionalTaxRegNo From [Employee Branch Info] A,[Deductor Sub Branch List] B Where A.DeductorAssesseeNo=B.DeductorAssesseeNo And A.DeductorAssesseeNo=" & ds.Tables(0).Rows(i).Item("AssesseeNo").ToString & ")"
                        End If
                    Case Else
                        ' Only deductors whose State is non-null and non-empty get rows here. A
                        ' null State becomes "" and that deductor produces no statement.
                        If IIf(IsDBNull(ds.Tables(0).Rows(i).Item("State")), "", ds.Tables(0).Rows(i).Item("State")) <> "" Then
                            If strSQL = "" Then
                                ' The deductor's own State is embedded as a quoted literal, with
                                ' single quotes doubled. For example, A'B is written as 'A''B'.
                                ' Each existing PT row of that assessee is copied with this state.
                                strSQL = "Insert Into [Deductor PT Reg Details] (DeductorAssesseeNo,PTState,BSTRCNo,EnrollmentCertificateNo,RegDate,ProffessionalTaxRegNo)" & " (Select " & ds.Tables(0).Rows(i).Item("AssesseeNo").ToString & ",'" & ds.Tables(0).Rows(i).Item("State").ToString.Replace("'", "''") & "',BSTRCNo," & " EnrollmentCertificateNo,RegDate,ProffessionalTaxRegNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & ds.Tables(0).Rows(i).Item("AssesseeNo").ToString & ")"
                            Else
                                strSQL = strSQL & Chr(13) & Chr(10) & "Insert Into [Deductor PT Reg Details] (DeductorAssesseeNo,PTState,BSTRCNo,EnrollmentCertificateNo,RegDate,ProffessionalTaxRegNo)" & " (Select " & ds.Tables(0).Rows(i).Item("AssesseeNo").ToString & ",'" & ds.Tables(0).Rows(i).Item("State").ToString.Replace("'", "''") & "',BSTRCNo," & " EnrollmentCertificateNo,RegDate,ProffessionalTaxRegNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & ds.Tables(0).Rows(i).Item("AssesseeNo").ToString & ")"
                            End If
                        End If
                End Select
            Next
            ' strSQL stays empty when the query returned no rows or every row was skipped, and
            ' then no command is sent.
            If strSQL <> "" Then
                sqlCmdTPForms = New SqlCommand(strSQL, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If
        End If

        'Table- [Profession Tax]
        'Add Field Branch into Table Profession Tax,ProfTaxNoOfEmployees,TaxesFromEmployements
        DBUpdatestring = "Select Column_name 'Column Name',Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='ProfessionTax' And Column_name='Branch'"
        ' CommandTimeout is not set on this check, so the SqlCommand default applies. The other
        ' commands here use 0, which means no limit.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        colFound = DBNull.Value
        colFound = DBUpdateCommand.ExecuteScalar
        ' Only ProfessionTax.Branch is checked. The same result decides whether all three tables
        ' receive the column.
        If colFound Is Nothing Then
            DBUpdatestring = "Alter Table [ProfessionTax] Add [Branch] [nvarchar] (50) Null"
            DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Alter Table [ProfTaxNoOfEmployees] Add [Branch] [nvarchar] (50) Null"
            DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "ALter Table [TaxesFromEmployements] Add [Branch] [nvarchar] (50) Null"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
            ' Every existing row in the three tables gets Branch 'ALL'. This runs only in the pass
            ' that added the column.
            DBUpdatestring = "Update [ProfessionTax] Set Branch='ALL'"
            DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Update [ProfTaxNoOfEmployees] Set Branch='ALL'"
            DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Update [TaxesFromEmployements] Set Branch='ALL'"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If

        'Table- [Employee Provident Fund Challan Details]
        'Add Field Branch into Table [Employee Provident Fund Challan Details]
        DBUpdatestring = "Select Column_name 'Column Name',Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='Employee Provident Fund Challan Details' And Column_name='Branch'"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        colFound = DBNull.Value
        colFound = DBUpdateCommand.ExecuteScalar
        If colFound Is Nothing Then
            ' Branch and six float interest columns are added in one Alter statement. The presence
            ' of Branch alone decides whether any of them are added.
            DBUpdatestring = "Alter Table [Employee Provident Fund Challan Details] Add [Branch] [nvarchar] (50) Null, [Interest1] [float] Null,[Interest2] [float] Null,[Interest10] [float] Null,[Interest21] [float] Null, [Interest22] [float] Null,[InterestTotal] [float] Null"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
            ' All existing challan rows get Branch 'ALL' right after the column is created.
            DBUpdatestring = "Update [Employee Provident Fund Challan Details] Set Branch='ALL'"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If

        'Table- [Employee Attaindence Register] -[Report Monthly Basic Details]
        'Add Field ExtraWorkingDays into Table [Employee Attaindence Register] -[Report Monthly Basic Details]
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [ExtraWorkingDays] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' The same unguarded add is applied to the report table so that both tables carry
        ' ExtraWorkingDays.
        DBUpdatestring = "Alter Table [Report Monthly Basic Details] Add [ExtraWorkingDays] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'Table- [ESIC Challan Details]
        'Add Branch,Interest,Damages,Others,RONo,RoDate,BankDate,NatureOfPayment into [ESIC Challan Details]
        DBUpdatestring = "Select Column_name 'Column Name',Data_Type From INFORMATION_SCHEMA.COLUMNS Where Table_name='ESIC Challan Details' And Column_name='Branch'"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        colFound = DBNull.Value
        colFound = DBUpdateCommand.ExecuteScalar
        If colFound Is Nothing Then
            ' Branch, the money columns, the RO and bank date fields and NatureOfPayment are all
            ' added together, gated by the Branch check above.
            DBUpdatestring = "Alter Table [ESIC Challan Details] Add [Branch] [nvarchar] (50) Null,[Interest] [float] Null,[Damages] [float] Null,[Others] [float] Null,[RONo] [nvarchar] (25) Null,[RoDate] [nvarchar] (10) Null,[BankDate] [nvarchar] (10) Null,[NatureOfPayment] [nvarchar] (25) Null"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
            ' Backfills Branch 'ALL' on every existing ESIC challan row.
            DBUpdatestring = "Update [ESIC Challan Details] Set Branch='ALL'"
            DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
            DBUpdateCommand.CommandTimeout = 0
            DBUpdateCommand.ExecuteNonQuery()
        End If

        'Table- [Deductor Option Details]
        'Add Use12HrsFormat,Use24hrsFormat into Table [Deductor Option Details]
        DBUpdatestring = "Alter Table [Deductor Option Details] Add [Use12HrsFormat] [bit] Null,[Use24hrsFormat] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        '9.2.1 Changes Start Here

        'Table- [Employee Attaindence Register]
        'Add Field NoOfWeekDays into Table [Employee Attaindence Register]
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [NoOfWeekDays] [int] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'Table- [Report Monthly Basic Details]
        'Add Field NoOfWeekDays into Table [Report Monthly Basic Details]
        DBUpdatestring = "Alter Table [Report Monthly Basic Details] Add [NoOfWeekDays] [int] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        'Table- [Report Structure Settings]
        'Create table [Report Structure Settings].....
        DBUpdatestring = "Create Table [Report Structure Settings] ([DeductorAssesseeNo] [bigint] Null,[ReportParentID] [int] Null,[ReportID] [int] Null,[ColumnName] [nvarchar] (75) ,[ColumnVisibleValue] [bit] Null,[ColumnWidth] [int] Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()


        'Delete from table [DatabaseVersion] for previous Database Version.... 
        DBUpdatestring = "Delete From [DatabaseVersion]"
        DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Insert Into [DatabaseVersion] Values ('9.2.2',9,2)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Adds DataFlag to four tables and marks their existing rows with 1, adds SrNO to [Employee
    ''' Education Info], creates two Form5AKarnataka tables, and writes two version rows that carry
    ''' a product name.
    ''' </summary>
    Public Sub AddDataFlagInITTables()
        ' As above, a failing Alter or Create is skipped so later steps still run.
        On Error Resume Next

        'Table- SalAllowances,Deduction,Investment80CCE,Donation
        'Add Column DataFlag into SalAllowances,Deduction,Investment80CCE,Donation Tables.....
        DBUpdatestring = "Alter Table SalAllowances Add [DataFlag] [bit] Null"
        DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Alter Table Deduction Add [DataFlag] [bit] Null"
        DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Alter Table Investment80CCE Add [DataFlag] [bit] Null"
        DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Alter Table Donation ADD [DataFlag] [bit] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Sets DataFlag to 1 on every row of the four tables each time this method runs, whether
        ' or not the columns were just added.
        DBUpdatestring = "Update SalAllowances Set DataFlag = 1"
        DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Update Deduction Set DataFlag = 1"
        DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Update Investment80CCE Set DataFlag = 1"
        DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Update Donation Set DataFlag = 1"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Unguarded add of SrNO; it raises and is skipped when the column already exists.
        DBUpdatestring = "Alter Table [Employee Education Info] Add [SrNO] [int] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Header table for the form. Dates, amounts and cheque fields are stored as nvarchar text,
        ' and rows are keyed by assessee, FY, Branch and PTMonth columns.
        DBUpdatestring = "Create Table [Form5AKarnataka] ([DeductorAssesseeNo] [bigint] Null,[FY] [nchar] (10) Null,[EmployerName] [nvarchar] (50) Null,[EmployerAdd1] [nvarchar] (50) Null, [EmployerAdd2] [nvarchar] (50) Null,[MonthEnding] [nvarchar] (50) Null,[CertNo] [nvarchar] (50) Null,[CircleNo] [nvarchar] (50) Null,[TotalAmt] [nvarchar] (50) Null, [Interest] [nvarchar] (50) Null,[ChkNo] [nvarchar] (50) Null,[ChkDated] [nvarchar] (10) Null,[BankName] [nvarchar] (30) Null,[EmployerName1] [nvarchar] (50) Null,[Date] [nvarchar] (10) Null, [Place] [nvarchar] (20) Null,[Status] [nvarchar] (20) Null,[Branch] [nvarchar] (50) Null,[PTMonth] [nchar] (10) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Detail table for the same form. It carries the same DeductorAssesseeNo, FY, Branch and
        ' PTMonth columns as the header, with per-employee rows identified by EmpNo and SrNo.
        DBUpdatestring = "Create Table [Form5AKarnataka_Details] ([DeductorAssesseeNo] [bigint] Null,[FY] [nchar] (10) Null,[EmpNo] [int] Null,[Cess] [nvarchar] (50) Null,[TaxDeducted] [nvarchar] (50) Null,[SrNo] [int] Null,[Branch] [nvarchar] (50) Null,[PTMonth] [nchar] (10) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' ProductName must exist before the four-value inserts below. Otherwise those inserts fail
        ' and only the delete takes effect.
        DBUpdatestring = "Alter Table [DatabaseVersion] Add [ProductName] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        ' Clears all version rows first, then inserts two rows that differ only in ProductName, so
        ' the table ends with exactly two rows.
        DBUpdatestring = "Delete From [DatabaseVersion] "
        DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Insert Into [DatabaseVersion] Values ('9.3.0',9,3,'TaxPro EnterPrize')"
        DBUpdatestring = DBUpdatestring & Chr(13) & Chr(10) & "Insert Into [DatabaseVersion] Values ('9.3.0',9,3,'TaxPro Payroll')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

    End Sub
End Module
