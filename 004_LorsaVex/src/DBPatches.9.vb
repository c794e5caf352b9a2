' Upgrades the database to version 9.6.0 by running a fixed sequence of SQL statements on the
' shared cnTpForms connection, reusing the module-level DBUpdatestring and DBUpdateCommand for
' each step. Most steps are single CREATE TABLE, ALTER TABLE or UPDATE statements. Two steps are
' data migrations that read rows into DataSets, reshape them in memory, and write them back
' through a SqlCommandBuilder. The first pivots per-class columns of [Leaves Pattern] into rows of
' [Organisation Leave Structure], so it depends on that table being created earlier in the same
' method. The second collapses repeated [Employee PFVPF Details] rows to one per deductor and
' employee, and the version rows are rewritten at the very end.
Imports System.Data.SqlClient
Partial Module DBPatches

    ''' <summary>
    ''' Takes no input and returns nothing. ExecuteNonQuery and ExecuteScalar need cnTpForms to be
    ''' open already; under the error handler below, a closed connection would make those steps fail
    ''' without any message reaching the caller.
    ''' </summary>
    Public Sub UpdateDataBaseFrom950()
        'Added 2016-12-19
        'ID : 1
        '''in [LeaveManagement]

        '''Alter Table 'ApprovedOn' field

        On Error Resume Next

        ' Because of On Error Resume Next, a statement that fails, such as adding a column that
        ' already exists, raises nothing to the caller and execution moves on to the next line.
        ' Each step therefore succeeds or fails on its own.
        DBUpdatestring = "Alter Table [LeaveManagement] Alter Column [ApprovedOn] [nvarchar] (Max) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        ' A CommandTimeout of 0 means no time limit, so long ALTERs on large tables are not cut
        ' off; every step below sets it the same way.
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 1

        'Added 2016-12-19
        'ID : 2
        '''in [LeaveManagement]

        '''Alter Table 'ApplicationDate' field

        DBUpdatestring = "Alter Table [LeaveManagement] Alter Column [ApplicationDate] [nvarchar] (Max) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 2

        'Added 2016-12-19
        'ID : 3
        '''in [LeaveManagement]

        '''Add [Organisation Leave Structure]
        DBUpdatestring = "Create Table [Organisation Leave Structure] ([DeductorAssesseeNo] [bigint] Null,[FY] [nvarchar] (10) Null,[PaidLeave] [nvarchar] (50) Null,[CarryForward] [bit] Null,[CategoryName] [nvarchar] (50) Null,[MonthlyLeaves] [float] Null,[AnnualLeaves] [float] Null,[ContinuationLeaves] [float] Null)"
        ' Only the empty table is created here; ID 8 fills it from [Leaves Pattern] and relies on
        ' these exact column names.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 3

        'Added 2016-12-19
        'ID : 4
        '''in [Employee Attaindence Register]

        '''Add [PaidHolidays],[LayOff]
        DBUpdatestring = "Alter Table [Employee Attaindence Register] Add [PaidHolidays] [float] Null,[LayOff] [float] Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 4

        'Added 2016-12-19
        'ID : 5
        '''in [Deductor Option Details]

        '''Add [ShowPaidHolidaysCol],[ShowLayOffCol]
        DBUpdatestring = "Alter Table [Deductor Option Details] Add [ShowPaidHolidaysCol] [bit] Null,[ShowLayOffCol] [bit] Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 5

        'Added 2016-12-19
        'ID : 6
        '''in [Deductor Option Details]

        '''Add [AutoLoadWeekDayOff]
        DBUpdatestring = "Alter Table [Deductor Option Details] Add [AutoLoadWeekDayOff] [bit] Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 6

        'Added 2016-12-19
        'ID : 7
        '''in [Monthly Salary Details]

        '''Add [PaidHolidays],[LayOff]
        DBUpdatestring = "Alter Table [Monthly Salary Details] Add [PaidHolidays] [float] Null,[LayOff] [float] Null "
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 7

        'Added 2016-12-19
        'ID : 8
        '''in [EmployeeInfo]

        '''Update [PaymentType]
        DBUpdatestring = "Update [EmployeeInfo] Set PaymentType=0 Where PaymentType IS NULL"
        ' Only NULL values become 0; existing PaymentType values are left as they are.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Select Count(*) From [Organisation Leave Structure]"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        Dim cntr1 As Integer, cntr2 As Integer, cntr3 As Integer
        ' The migration runs only when the new table is empty, so running the patch again does not
        ' add a second copy of the migrated rows.
        If DBUpdateCommand.ExecuteScalar = 0 Then
            Dim dtnewLeaveStructure As DataTable
            Dim dtoldLeaveStructure As DataTable
            Dim dtoldClass As DataTable
            Dim dradpt As SqlDataAdapter, dradptNewLeaveStrucure As SqlDataAdapter, dradptoldclasses As SqlDataAdapter
            Dim dsoldLeaveStructure As DataSet
            Dim dsnewLeaveStructure As DataSet
            Dim dsold As DataSet
            Dim drLeave As DataRow
            cntr1 = 0
            cntr2 = 0
            cntr3 = 0
            dradpt = New SqlDataAdapter
            dradptoldclasses = New SqlDataAdapter
            dradptNewLeaveStrucure = New SqlDataAdapter
            dsoldLeaveStructure = New DataSet
            dsold = New DataSet
            dsnewLeaveStructure = New DataSet
            dtoldLeaveStructure = New DataTable
            dtnewLeaveStructure = New DataTable
            dtoldClass = New DataTable

            Dim str As String

            ' Class names become CategoryName values and are also looked up as column names in
            ' [Leaves Pattern]. NULL and empty names are excluded, so they produce no rows.
            strSQL = "Select DeductorAssesseeNo,ClassName From [Employee Class Info] Where ClassName Is Not Null And ClassName <> ''"
            dradptoldclasses = New SqlDataAdapter(strSQL, cnTpForms)
            dradptoldclasses.Fill(dsold, "ClassList")

            strSQL = "Select * From [Leaves Pattern]"
            dradpt = New SqlDataAdapter(strSQL, cnTpForms)
            dradpt.Fill(dsoldLeaveStructure, "LeavesPattern")
            ' Distinct (DeductorAssesseeNo, FinancialYear) pairs drive the outer loop, while the
            ' full table stays in dsoldLeaveStructure for the per-pair lookups.
            dtoldLeaveStructure = dsoldLeaveStructure.Tables(0).DefaultView.ToTable(True, "DeductorAssesseeNo", "FinancialYear")

            If dtoldLeaveStructure.Rows.Count > 0 Then
                strSQL = "Select * From [Organisation Leave Structure]"
                dradptNewLeaveStrucure = New SqlDataAdapter(strSQL, cnTpForms)
                ' The table is loaded while still empty, so the DataTable takes the target schema
                ' and the adapter gets a SELECT from which the command builder can derive an
                ' INSERT.
                dradptNewLeaveStrucure.Fill(dsnewLeaveStructure, "NewLeaveStructure")

                ' Each pair yields (pattern rows of the pair) × (classes of the deductor) new
                ' rows. For example, 3 leave types and 2 classes give 6 rows, and a deductor with
                ' no class gives none.
                For cntr1 = 0 To dtoldLeaveStructure.Rows.Count - 1
                    For cntr2 = 0 To dsoldLeaveStructure.Tables(0).Select("DeductorAssesseeNo=" & dtoldLeaveStructure.Rows(cntr1)("DeductorAssesseeNo").ToString & " And FinancialYear='" & dtoldLeaveStructure.Rows(cntr1)("FinancialYear") & "'").Length - 1
                        For cntr3 = 0 To dsold.Tables(0).Select("DeductorAssesseeNo=" & dtoldLeaveStructure.Rows(cntr1)("DeductorAssesseeNo").ToString & "").Length - 1
                            drLeave = dsnewLeaveStructure.Tables(0).NewRow
                            ' This filter narrows to the pattern row of this pair whose PaidLeaves
                            ' equals the current one. If two rows share that value, Select(str)(0)
                            ' returns the first, so both output rows take CarryForward and the
                            ' class value from that first row.
                            str = "DeductorAssesseeNo=" & dtoldLeaveStructure.Rows(cntr1)("DeductorAssesseeNo").ToString & " And FinancialYear='" & dtoldLeaveStructure.Rows(cntr1)("FinancialYear") & "'"
                            str = str & " And PaidLeaves='" & dsoldLeaveStructure.Tables(0).Select("DeductorAssesseeNo=" & dtoldLeaveStructure.Rows(cntr1)("DeductorAssesseeNo").ToString & " And FinancialYear='" & dtoldLeaveStructure.Rows(cntr1)("FinancialYear") & "'")(cntr2)("PaidLeaves") & "'"
                            drLeave("DeductorAssesseeNo") = dtoldLeaveStructure.Rows(cntr1)("DeductorAssesseeNo")
                            drLeave("FY") = dtoldLeaveStructure.Rows(cntr1)("FinancialYear")
                            ' CarryForward becomes 1 only when the old value's text upper-cases to
                            ' TRUE. NULL turns into "" first, so NULL, empty or any other text
                            ' gives 0.
                            drLeave("CarryForward") = IIf(UCase(IIf(IsDBNull(dsoldLeaveStructure.Tables(0).Select(str)(0)("CarryForward")) = True, "", dsoldLeaveStructure.Tables(0).Select(str)(0)("CarryForward"))) = "TRUE", 1, 0)
                            drLeave("CategoryName") = dsold.Tables(0).Select("DeductorAssesseeNo=" & dtoldLeaveStructure.Rows(cntr1)("DeductorAssesseeNo").ToString & "")(cntr3)("ClassName")

                            drLeave("PaidLeave") = dsoldLeaveStructure.Tables(0).Select("DeductorAssesseeNo=" & dtoldLeaveStructure.Rows(cntr1)("DeductorAssesseeNo").ToString & " And FinancialYear='" & dtoldLeaveStructure.Rows(cntr1)("FinancialYear") & "'")(cntr2)("PaidLeaves")

                            ' The old table holds one column per class, giving that class's annual
                            ' leave count. If no column carries the class name, the class gets 0
                            ' annual and 0 monthly leaves.
                            If dsoldLeaveStructure.Tables(0).Columns.Contains(dsold.Tables(0).Select("DeductorAssesseeNo=" & dtoldLeaveStructure.Rows(cntr1)("DeductorAssesseeNo").ToString & "")(cntr3)("ClassName")) = True Then
                                ' A NULL in the class column counts as 0 annual leaves.
                                drLeave("AnnualLeaves") = IIf(IsDBNull(dsoldLeaveStructure.Tables(0).Select(str)(0)(dsold.Tables(0).Select("DeductorAssesseeNo=" & dtoldLeaveStructure.Rows(cntr1)("DeductorAssesseeNo").ToString & "")(cntr3)("ClassName"))) = True, 0, dsoldLeaveStructure.Tables(0).Select(str)(0)(dsold.Tables(0).Select("DeductorAssesseeNo=" & dtoldLeaveStructure.Rows(cntr1)("DeductorAssesseeNo").ToString & "")(cntr3)("ClassName")))
                                ' Monthly leave is the annual figure divided by 12 and rounded to
                                ' two places. For example, 15 annual leaves give 1.25 and 10 give
                                ' 0.83.
                                drLeave("MonthlyLeaves") = System.Math.Round(drLeave("AnnualLeaves") / 12, 2)
                            Else
                                drLeave("AnnualLeaves") = 0
                                drLeave("MonthlyLeaves") = 0
                            End If

                            drLeave("ContinuationLeaves") = 0
                            dsnewLeaveStructure.Tables(0).Rows.Add(drLeave)
                        Next
                    Next
                Next
                ' The table was empty at the count check, so this delete clears only what reached
                ' it since then. The adapter then inserts every row added in the loops.
                strSQL = "Delete From [Organisation Leave Structure]"
                sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
                ' The builder supplies the INSERT from the adapter's SELECT, and Update sends only
                ' rows in the Added state. AcceptChanges afterwards marks them Unchanged.
                Dim DbUpdate As New SqlClient.SqlCommandBuilder(dradptNewLeaveStrucure)
                dradptNewLeaveStrucure.Update(dsnewLeaveStructure, "NewLeaveStructure")
                dsnewLeaveStructure.AcceptChanges()
            End If
        End If

        ' This is still part of ID 8 and runs whether or not the leave migration ran.
        DBUpdatestring = "Alter Table [EmployeeInfo] Add [WeeklyOFF] [nvarchar] (10) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 8

        'Added 2016-12-20
        'ID : 9
        '''in [Employee PFVPF Details]

        Dim dtadpt As New SqlClient.SqlDataAdapter
        Dim dsPF As New DataSet
        Dim dtPF, dtemp As DataTable
        dtPF = New DataTable
        dtemp = New DataTable
        cntr1 = 0
        cntr2 = 0
        cntr3 = 0

        ' The query picks every row of employees whose EmployeeID occurs more than once, counted
        ' across all deductors. An employee with one row under each of two deductors is therefore
        ' included too. Within each employee, rows come latest PFApplicableDate first, with the
        ' text read as dd/mm/yyyy via style 103.
        strSQL = "Select A.* From [Employee PFVPF Details] A Where A.EmployeeID IN (Select  EmployeeID From  [Employee PFVPF Details]  Group By EmployeeID Having Count(EmployeeID) >1) Order By DeductorAssesseeNo, EmployeeID ,Convert(Datetime,PFApplicableDate,103) DESC"
        dtadpt = New SqlClient.SqlDataAdapter(strSQL, cnTpForms)
        dtadpt.Fill(dsPF, "PFDetails")

        ' dtPF holds the distinct (deductor, employee) pairs. dtemp is the same DataTable object
        ' as dsPF.Tables(0), not a copy, so rows added to dtemp are what dtadpt.Update later
        ' inserts.
        dtPF = dsPF.Tables(0).DefaultView.ToTable(True, "DeductorAssesseeNo", "EmployeeID")
        dtemp = dsPF.Tables(0)
        Dim dr As DataRow
        Dim PFApplicatbleDate As String
        Dim DeletePFVPF As String

        For cntr1 = 0 To dtPF.Rows.Count - 1
            If dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "").Length > 0 Then
                ' The value -1 marks that no date has been taken yet. The first row sets the date,
                ' then each row whose date is on or after it replaces it, leaving the latest. For
                ' example, 01/04/2015 and 15/06/2016 give 15/06/2016.
                PFApplicatbleDate = "-1"
                For cntr2 = 0 To dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "").Length - 1
                    If PFApplicatbleDate = "-1" Then
                        PFApplicatbleDate = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(cntr2)("PFApplicableDate")
                    End If
                    ' The stored text is parsed day-first, matching style 103 used in the query above.
                    If Date.Parse(PFApplicatbleDate, New System.Globalization.CultureInfo("en-GB")) <= Date.Parse(dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(cntr2)("PFApplicableDate").ToString, New System.Globalization.CultureInfo("en-GB")) Then
                        PFApplicatbleDate = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(cntr2)("PFApplicableDate")
                    End If
                Next
                If PFApplicatbleDate <> "-1" Then
                    ' The merged row forces PFApplicable to 1 and takes its other fields from the
                    ' first row Select returns for the pair. Only PFApplicableDate comes from the
                    ' date loop.
                    dr = dtemp.NewRow
                    dr("DeductorAssesseeNo") = dtPF.Rows(cntr1)("DeductorAssesseeNo")
                    dr("EmployeeID") = dtPF.Rows(cntr1)("EmployeeID")
                    dr("PFApplicable") = 1
                    dr("PFAccountNo") = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(0)("PFAccountNo")
                    dr("PFRegistrationDate") = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(0)("PFRegistrationDate")
                    dr("PFSettlementDate") = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(0)("PFSettlementDate")
                    dr("VPFApplicable") = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(0)("VPFApplicable")
                    dr("VPFRate") = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(0)("VPFRate")
                    dr("VPFAmount") = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(0)("VPFAmount")
                    dr("VPFDate") = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(0)("VPFDate")
                    dr("PFFinancialYear") = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(0)("PFFinancialYear")
                    dr("VPFFinancialYear") = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(0)("VPFFinancialYear")
                    dr("PFMaxAmount") = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(0)("PFMaxAmount")
                    dr("PFAmountConsidered") = dsPF.Tables(0).Select("DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & "")(0)("PFAmountConsidered")
                    dr("PFApplicableDate") = PFApplicatbleDate
                    dtemp.Rows.Add(dr)
                    ' DeletePFVPF starts as Nothing, which VB compares equal to "", so the first
                    ' pair starts the batch. Later pairs are appended on new lines, and the whole
                    ' batch is sent as one command.
                    If DeletePFVPF = "" Then
                        DeletePFVPF = "Delete From [Employee PFVPF Details] Where DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & ""
                    Else
                        DeletePFVPF = DeletePFVPF & vbCrLf & "Delete From [Employee PFVPF Details] Where DeductorAssesseeNo=" & dtPF.Rows(cntr1)("DeductorAssesseeNo").ToString & " And EmployeeID=" & dtPF.Rows(cntr1)("EmployeeID").ToString & ""
                    End If
                End If
            End If
        Next

        ' The old rows are deleted in the database first. The rows loaded by Fill are still
        ' Unchanged in the DataTable, so Update sends INSERTs only for the merged rows, and each
        ' processed pair ends with a single row.
        If DeletePFVPF <> "" Then
            sqlCmdTPForms = New SqlClient.SqlCommand(DeletePFVPF, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            Dim builder As SqlCommandBuilder
            builder = New SqlCommandBuilder
            ' The builder derives the INSERT for the added rows from dtadpt's single-table SELECT.
            builder = New SqlCommandBuilder(dtadpt)
            dtadpt.Update(dsPF, "PFDetails")
        End If
        'End of change - ID : 9

        'Client side changes

        'Added 2017-01-03
        'ID : 11
        '''in [Attendance File Setting]

        '''Add [Attendance File Setting]
        DBUpdatestring = "Create Table [Attendance File Setting] ([FileType] [bit] Null,[EmpIDFrom] [int] Null,[EmpIDTo] [int] Null, [AttDateFrom] [int] Null,[AttDatTo] [int] Null,[AttTimeFrom] [int] Null,[AttTimeTo] [int] Null,[EmpIDMapCol] [varchar] (1) Null,[AttDateMapCol] [varchar] (1) Null,[AttTimeMapCol] [varchar] (1) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' CREATE TABLE fails when the table already exists, and the error handler then moves on.
        ' An existing table keeps its current columns.
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 11


        'Added 2017-01-03
        'ID : 12
        '''in [Temp Attendance Machine Data]

        '''Add [Temp Attendance Machine Data]
        DBUpdatestring = "Create Table [Temp Attendance Machine Data] ([EmployeeCode] [nvarchar] (50) Null,[AttendanceDate] [Datetime] Null,[AttendanceTime] [Datetime] Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' Same pattern as ID 11: the table is created only if it is absent.
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 12

        'Added 2017-01-07
        'ID : 13
        '''in [Report Monthly Basic Details]

        '''Add [NoOfPaidDays],[PaidHolidays],[LayOff]
        DBUpdatestring = "Alter Table [Report Monthly Basic Details] Add [NoOfPaidDays] [float] Null,[PaidHolidays] [float] Null,[LayOff] [float] Null"
        ' SQL Server applies a multi-column ALTER TABLE ADD as one statement, so if any of these
        ' columns already exists, none of them is added.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 13

        'Added 2017-01-11
        'ID : 14
        '''in [Report Monthly Basic Details]

        '''Add [CalendarDays]
        DBUpdatestring = "Alter Table [Report Monthly Basic Details] Add [CalendarDays] [float] Null"
        ' CalendarDays is added in its own statement, so it does not depend on whether the ID 13
        ' columns were added.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 14

        'Added 2017-01-16
        'ID : 15
        '''in [Report Monthly Basic Details]

        '''Add [ESICNo]
        DBUpdatestring = "Alter Table [Report Monthly Basic Details] Add [ESICNo] [nvarchar] (50) Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 15

        'Added 2017-01-18
        'ID : 18
        '''in [CustomizeEarningsandDeductions]

        '''Add [CustomizeEarningsandDeductions]
        DBUpdatestring = "Create Table [CustomizeEarningsandDeductions] ([DeductorAssesseeNo] [bigint] Null,[EarningsandDeductions] [nvarchar] (50) Null,[AlternativeName] [nvarchar] (50) Null)"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' This table starts empty; no step in this method fills it.
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 18

        'Added 2017-01-18
        'ID : 19
        '''in [TDS Authority Details]

        '''Add [DeductorType],[PAOCode],[DDONo],[PAORegistrationNo],[DDoRegistrationNo],[StateNo],[Ministry],[MinistryOtherName]
        DBUpdatestring = "Alter Table [TDS Authority Details] Add [DeductorType] [nvarchar] (50) Null,[PAOCode] [nvarchar] (50) Null,[DDONo] [nvarchar] (50) Null, [PAORegistrationNo] [nvarchar] (50) Null,[DDoRegistrationNo] [nvarchar] (50) Null,[StateNo] [nvarchar] (50) Null,[Ministry] [int]  Null, [MinistryOtherName] [nvarchar] (50) Null"
        ' All of these columns are nvarchar(50) except Ministry, which is an int. Like ID 13, they
        ' are added together or not at all.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 19

        'Added 2017-01-18
        'ID : 20
        '''in [Report Salary Details For 24QCertificate]

        DBUpdatestring = "Alter Table [Report Salary Details For 24QCertificate] Add [EDiscription1] [nvarchar] (50) Null,[EDiscription2] [nvarchar] (50) Null,[EDiscription3] [nvarchar] (50) Null,[Exempt1] [float] Null,[Exempt2] [float] Null,[Exempt3] [float] Null, [OtherDescription1] [nvarchar] (50) Null,[OtherDescription2] [nvarchar] (50) Null,[OtherDescription3] [nvarchar] (50) Null,[OtherIncome1] [float] Null,[OtherIncome2] [float] Null,[OtherIncome3] [float] Null"
        ' Twelve columns are added in one ALTER, so they succeed or fail as a group.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 20

        'ID : 21
        '''in [LicenseDetails]

        DBUpdatestring = "Alter Table [LicenseDetails] Add [EmployeeStrength] [nvarchar] (5) Null,[VisibleModules] [nvarchar] (50) Null"
        ' EmployeeStrength is stored as text of at most five characters, not as a number.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 21

        'ID : 22
        '''in [Report Monthly Basic Details]

        DBUpdatestring = "Alter Table [Report Monthly Basic Details] Add [SalaryReceivedDays] [float] Null"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        ' SalaryReceivedDays is added on its own, apart from the earlier ID 13–15 columns of the
        ' same table.
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 22

        'ID : 23
        '''in [PT Slabs Details]

        DBUpdatestring = "Alter Table [PT Slabs Details] Add [SlabPeriod] [smallint] Null"
        ' SlabPeriod is a smallint that starts as NULL on existing rows.
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        ' There is no WHERE clause, so every row gets SlabPeriod 0, including rows already set.
        ' This happens each time the method runs.
        DBUpdatestring = "Update [PT Slabs Details] Set SlabPeriod=0"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()

        DBUpdatestring = "Delete From [DatabaseVersion] "
        ' The delete and both inserts run as one batch, leaving the table holding only the two
        ' 9.6.0 rows, one per edition name given. This step comes last, so the version is written
        ' after every earlier step has been attempted.
        DBUpdatestring = DBUpdatestring & vbCrLf & "Insert Into [DatabaseVersion] Values ('9.6.0',9,6,'TaxPro EnterPrize')"
        DBUpdatestring = DBUpdatestring & vbCrLf & "Insert Into [DatabaseVersion] Values ('9.6.0',9,6,'TaxPro Payroll')"
        DBUpdateCommand = New SqlCommand(DBUpdatestring, cnTpForms)
        DBUpdateCommand.CommandTimeout = 0
        DBUpdateCommand.ExecuteNonQuery()
        'End of change - ID : 23

    End Sub

End Module
