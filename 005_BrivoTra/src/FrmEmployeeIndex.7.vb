' Reloads the employee form for the organisation picked in cboCompanyList. Per-organisation state
' is reset first, then the combo boxes are refilled from SQL Server: branches, customised groups,
' employment types and name prefixes, departments, designations, classes (with grade pay when the
' deductor type is 0), rotation patterns, working locations, working statuses and pay scales. The
' yearly payment summary grid then gets one locked column for each salary head, deduction and
' fixed total from the latest salary structure at or before the financial year, and
' strSelectAllowance collects the source columns for those heads. Finally, permission rows for the
' user's access level are loaded and LoadEmployeeList runs. All queries share cnTpForms, StrSql
' and the shared command and reader, each reader is closed before the next query runs, and errors
' jump to L1, which logs the error and resumes at the L0 cleanup that the normal path also
' reaches.
Imports BrivoTra.TPFormMain
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of the organisation list, including a change to no selection (index -1)
    ''' and changes made while the form is still loading; the guard below stops the reload in those
    ''' two cases.
    ''' </summary>
    Private Sub cboCompanyList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCompanyList.SelectedIndexChanged
        ' Any runtime error from here on goes to L1, which logs it and resumes at L0, so the load
        ' flag, cursor and reader are still reset after a failure.
        On Error GoTo L1

        ' These resets run before the guard below, so the previous organisation's overtime flag,
        ' pay scale rows, permissions, grade rows and entry date are discarded even when no new
        ' organisation is loaded.
        AlwaysConsiderOTInDays = False
        lblLastEmployeeAdded.Visible = False
        TPFormMain.YearRange = ""
        TPFormMain.PayFY = ""
        ' PayScale and Permissions are form-level DataSets filled further down with Fill, which
        ' appends to an existing table; clearing them here keeps rows from the last organisation
        ' out of the new lists.
        PayScale.Clear()
        adPermission = Nothing
        Permissions.Clear()
        CompanyGradePay.Clear()
        ' This clears whatever table dtTempGrade currently references, which after an earlier load
        ' of a deductor-type-0 organisation is that organisation's grade pay table.
        dtTempGrade.Rows.Clear()
        strEntrydate = ""
        ' The day and month are both 01, so CDate yields January 1 whether the current culture
        ' reads dates day-first or month-first.
        dtEntryDate = CDate("01/01/1910 12:00:00 AM")
        ' VB array bounds are upper indexes, so New String(0) {} gives a one-element array (index
        ' 0 only); it is resized later only for deductor type 0.
        rGrade = New String(0) {}
        ' Leaving here skips the L0 cleanup block, so the cursor,
        ' blnOrganisationDataLoadInProgress and blnEmpDetailChanged keep whatever values they had.
        If cboCompanyList.SelectedIndex = -1 Or blnFormLoadInprogress Then Exit Sub

        ' Each list item is a data row read both by position and by column name: position 3 holds
        ' the assessee number that most queries below filter on, position 0 the organisation ID
        ' used against [EmployeeInfo], and position 2 picks the branch source.
        intOrganisationAssesseeNo = cboCompanyList.Items(cboCompanyList.SelectedIndex)(3)
        intOrganisationID = cboCompanyList.Items(cboCompanyList.SelectedIndex)(0)
        ' A null AlwaysConsiderOvertimeInDays is treated as False. IIf evaluates both arms, which
        ' is harmless here because both only read the same row.
        AlwaysConsiderOTInDays = IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex)("AlwaysConsiderOvertimeInDays")) = True, False, cboCompanyList.Items(cboCompanyList.SelectedIndex)("AlwaysConsiderOvertimeInDays"))

        ' Stays True while the dependent combos are unbound and rebound; it is set back to False
        ' just before LoadEmployeeList and again in the cleanup block.
        blnOrganisationDataLoadInProgress = True
        ' WinForms raises an error on Items.Clear for a ComboBox that still has a DataSource, so
        ' each bound combo is unbound before its items are cleared.
        cboBranch.DataSource = Nothing
        cboBranch.Items.Clear()
        cboSearchBranch.DataSource = Nothing
        cboSearchBranch.Items.Clear()
        cboDepartment.DataSource = Nothing
        cboDesignation.DataSource = Nothing
        cboClass.DataSource = Nothing
        cboAssignWorkStatus.DataSource = Nothing
        cboEmployementType.DataSource = Nothing
        cboNamePrefix.Items.Clear()
        cboEmpGroup.Items.Clear()
        cboEmployementType.Items.Clear()
        cboFliterOn.Items.Clear()
        cboRotationPattern1.Items.Clear()

        ' New lists replace the ones built for the previous organisation; AllowanceCollection is
        ' refilled below with the salary heads in grid-column order.
        EmployeeAlreadyExistWithName = New ArrayList
        EmployeeAlreadyExistWithName.Clear()
        EmployeeAlreadyExistWithID = New ArrayList
        EmployeeAlreadyExistWithID.Clear()
        AllowanceCollection = New ArrayList
        AllowanceCollection.Clear()
        SRNoCollection = New ArrayList
        SRNoCollection.Clear()


        ' Used only as the fallback when the organisation has no customised Name Prefix items.
        Dim NamePrefix As String() = {"Mr.", "Mrs.", "Miss", "Dr."}
        Dim EmployementType As String() = {"On Payroll", "On Contract", "On Dailywages"}

        Dim adOrganisationSalaryIncrement As New SqlDataAdapter
        Dim adOrganisationBranch As New SqlDataAdapter
        Dim adOrganisationEmployees As New SqlDataAdapter
        Dim adEmplyeeInfo As New SqlDataAdapter
        Dim adDeptDesgClass As New SqlDataAdapter
        ' This one DataSet receives BranchList, DeptList, DesgList, ClassList, WorkingATList and
        ' WorkingStatus. Each Fill uses its own table name, so results from different queries
        ' never merge into one table.
        Dim ds As New DataSet
        Dim dtBranch As New DataTable
        Dim dtSearchBranch As New DataTable
        Dim dtDept As New DataTable
        Dim dtDesignation As New DataTable
        Dim dtClass As New DataTable
        Dim dtWorkingAt As New DataTable
        Dim dtWorkingStatus As New DataTable
        Dim dtPayScaleRange As New DataTable
        Dim dtEmployementType As New DataTable
        Dim rwEmployementType As DataRow
        Dim columnNames As String()

        '--------Branches
        Select Case cboCompanyList.Items(cboCompanyList.SelectedIndex)(2)
            ' Value 0 in column 2 reads branches from [Employee Branch Info], 1 reads [Deductor
            ' Sub Branch List] with SubbranchCode aliased to BranchCode, and any other value runs
            ' no branch query, leaving only "(ALL)" in the search list.
            Case 0
                StrSql = "Select BranchName,BranchCode  From [Employee Branch Info] Where DeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString() & " "
                ' The ADMIN login sees every branch. Any other user is limited to the branches
                ' listed for their upper-cased name in [UserBranchPermission]; @UserName is bound
                ' below in both cases.
                If UCase(strLoginUserName) = "ADMIN" Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString() & ")"
                End If
                ' Branches with null or empty names are dropped, and the list is ordered by name
                ' so both branch combos come out sorted.
                StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
            Case 1
                StrSql = "Select BranchName,SubbranchCode As BranchCode From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString() & " "
                If UCase(strLoginUserName) = "ADMIN" Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString() & ")"
                End If
                StrSql = StrSql & "  And BranchName Is Not Null And BranchName <> '' Order By BranchName"
            Case Else
                cboSearchBranch.Items.Add("(ALL)")
                StrSql = Nothing
        End Select

        ' In VB a string set to Nothing compares equal to "", so the Case Else path skips this
        ' block and cboBranch stays unbound and empty.
        If StrSql <> "" Then
            CheckDatabaseConnection()
            adOrganisationBranch = New SqlDataAdapter(StrSql, cnTpForms)
            adOrganisationBranch.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
            adOrganisationBranch.Fill(ds, "BranchList")
            columnNames = New String(1) {"BranchName", "BranchCode"}
            ' ToTable(True, ...) keeps distinct (BranchName, BranchCode) pairs, so one name with
            ' two codes shows twice in cboBranch.
            dtBranch = ds.Tables("BranchList").DefaultView.ToTable(True, columnNames)
            cboBranch.DataSource = dtBranch
            cboBranch.DisplayMember = dtBranch.Columns(0).ColumnName

            ' The search list is made distinct on BranchName alone, with "(ALL)" inserted at index
            ' 0. For rows A/1, A/2, B/3, cboBranch shows A, A, B and cboSearchBranch shows (ALL),
            ' A, B.
            dtSearchBranch = ds.Tables("BranchList").DefaultView.ToTable(True, "BranchName")
            ' The employment-type row variable is reused only as a row holder for this table.
            rwEmployementType = dtSearchBranch.NewRow
            rwEmployementType(0) = "(ALL)"
            dtSearchBranch.Rows.InsertAt(rwEmployementType, 0)
            cboSearchBranch.DataSource = dtSearchBranch
            cboSearchBranch.DisplayMember = dtSearchBranch.Columns(0).ColumnName
        End If

        'Insert Columns
        Dim colEmployementType As New DataColumn

        Dim intLoopIndex As Integer
        ' Column 0 is the text shown in cboEmployementType; column 1 is the code stored with it.
        colEmployementType = New DataColumn("EmployementType")
        dtEmployementType.Columns.Add(colEmployementType)
        colEmployementType = New DataColumn("EmployementTypeCode")
        dtEmployementType.Columns.Add(colEmployementType)

        ' Groups, employment types and name prefixes all come from one query, filtered by item
        ' type, status 1 to 3, and non-empty text, and ordered by item text.
        StrSql = "Select Distinct CustomiseItem,CustomiseItemType,CustomiseStatus,ItemCode " & _
                        "From [EnterPrize Customised Items] " & _
                        "Where DeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString() & "  And  CustomiseItemType In ('Group','Employement Type','Name Prefix')" & _
                        " And CustomiseItem Is Not Null And CustomiseItem <> '' And CustomiseStatus In (1,2,3) Order By CustomiseItem "


        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        ' A CommandTimeout of 0 makes the command wait without limit rather than fail after the
        ' default 30 seconds.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader


        If sqlReaderTPForms.HasRows = True Then
            Do While sqlReaderTPForms.Read = True
                ' The IN filter limits the item type to these three values, so every row lands in
                ' one of the three lists.
                Select Case sqlReaderTPForms("CustomiseItemType")
                    Case "Group"
                        cboEmpGroup.Items.Add(sqlReaderTPForms("CustomiseItem"))
                    Case "Employement Type"
                        rwEmployementType = dtEmployementType.NewRow
                        rwEmployementType(0) = sqlReaderTPForms("CustomiseItem")
                        ' A null ItemCode is stored as an empty code rather than DBNull.
                        rwEmployementType(1) = IIf(IsDBNull(sqlReaderTPForms("ItemCode")) = True, "", sqlReaderTPForms("ItemCode"))
                        dtEmployementType.Rows.Add(rwEmployementType)

                    Case "Name Prefix"
                        cboNamePrefix.Items.Add(sqlReaderTPForms("CustomiseItem"))
                End Select
            Loop

        End If
        sqlReaderTPForms.Close()
        ' With no customised employment types, three defaults are used with codes P, C and D, so
        ' the combo is never empty.
        If dtEmployementType.Rows.Count = 0 Then
            rwEmployementType = dtEmployementType.NewRow
            rwEmployementType(0) = "On Payroll"
            rwEmployementType(1) = "P"
            dtEmployementType.Rows.Add(rwEmployementType)

            rwEmployementType = dtEmployementType.NewRow
            rwEmployementType(0) = "On Contract"
            rwEmployementType(1) = "C"
            dtEmployementType.Rows.Add(rwEmployementType)

            rwEmployementType = dtEmployementType.NewRow
            rwEmployementType(0) = "On Dailywages"
            rwEmployementType(1) = "D"
            dtEmployementType.Rows.Add(rwEmployementType)
        End If

        ' Bound only after the reader loop and the fallback, so the combo sees the final row set.
        cboEmployementType.DataSource = dtEmployementType
        cboEmployementType.DisplayMember = dtEmployementType.Columns(0).ColumnName

        If cboNamePrefix.Items.Count = 0 Then
            cboNamePrefix.Items.AddRange(NamePrefix)
        End If

        '--------Department Designation and Class

        StrSql = "Select A.Departmentname,A.ShiftApplicable,A.DeptCode From [Employee Department Info] A " & _
                        "Where  A.DeductorAssesseeNo=@DeductorAssesseeNo" & _
                        "  Order By A.DepartmentName"


        ' Each of the three tables is read on its own and each list below is taken with a
        ' distinct ToTable, so a table with no rows for the organisation leaves only its own
        ' list empty.
        CheckDatabaseConnection()
        adDeptDesgClass = New SqlDataAdapter(StrSql, cnTpForms)
        ' The raw item value is passed, so AddWithValue takes the parameter's SQL type from that
        ' value's .NET type.
        adDeptDesgClass.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", cboCompanyList.Items(cboCompanyList.SelectedIndex)(3))
        adDeptDesgClass.Fill(ds, "DeptList")
        columnNames = New String(2) {"DepartmentName", "ShiftApplicable", "DeptCode"}
        ' The distinct table keeps ShiftApplicable and DeptCode beside the name, so the row behind
        ' a selected department also carries them.
        dtDept = ds.Tables("DeptList").DefaultView.ToTable(True, columnNames)

        StrSql = "Select B.Designation,B.DesignationCode From [Employee Designation Info] B " & _
                        "Where  B.DeductorAssesseeNo=@DeductorAssesseeNo" & _
                        "  Order By B.Designation"
        CheckDatabaseConnection()
        adDeptDesgClass = New SqlDataAdapter(StrSql, cnTpForms)
        adDeptDesgClass.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", cboCompanyList.Items(cboCompanyList.SelectedIndex)(3))
        adDeptDesgClass.Fill(ds, "DesgList")
        columnNames = New String(1) {"Designation", "DesignationCode"}
        dtDesignation = ds.Tables("DesgList").DefaultView.ToTable(True, columnNames)

        StrSql = "Select C.ClassName,C.ClassCode From [Employee Class Info] C " & _
                        "Where  C.DeductorAssesseeNo=@DeductorAssesseeNo" & _
                        "  Order By C.ClassName"
        CheckDatabaseConnection()
        adDeptDesgClass = New SqlDataAdapter(StrSql, cnTpForms)
        adDeptDesgClass.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", cboCompanyList.Items(cboCompanyList.SelectedIndex)(3))
        adDeptDesgClass.Fill(ds, "ClassList")
        columnNames = New String(1) {"ClassName", "ClassCode"}
        dtClass = ds.Tables("ClassList").DefaultView.ToTable(True, columnNames)

        cboDepartment.DataSource = dtDept
        cboDepartment.DisplayMember = dtDept.Columns(0).ColumnName

        cboDesignation.DataSource = dtDesignation
        cboDesignation.DisplayMember = dtDesignation.Columns(0).ColumnName

        cboClass.DataSource = dtClass
        cboClass.DisplayMember = dtClass.Columns(0).ColumnName
        ' A null DeductorType becomes -1, so only a stored 0 rebinds cboClass to the grade pay
        ' query below; other types keep the plain class list.
        If IIf(IsDBNull(cboCompanyList.Items(cboCompanyList.SelectedIndex)("DeductorType")) = True, -1, cboCompanyList.Items(cboCompanyList.SelectedIndex)("DeductorType")) = 0 Then

            Dim adGradePay As New SqlDataAdapter
            Dim dsGrade As New DataSet
            Dim dtGradePay As New DataTable

            ' Every class appears once for each matching grade pay row, or once with null grade
            ' fields when it has none. Ordering by GradePayEffectFrom puts classes without grade
            ' pay first, because SQL Server sorts NULLs first in ascending order.
            StrSql = "Select A.ClassName,B.GradePay,B.Remark,B.GradePayEffectFrom From [Employee Class Info] A " & _
                            "LEFT JOIN (Select GradeName,GradePay,Remark,GradePayEffectFrom From [Organisation Grade Pay Details] Where  DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString() & " And GradeName Is Not Null And GradeName <> '') B On ClassName=B.GradeName " & _
                            "Where A.DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString() & " ORDER BY  B.GradePayEffectFrom"


            CheckDatabaseConnection()
            adGradePay = New SqlDataAdapter(StrSql, cnTpForms)
            adGradePay.Fill(dsGrade, "GradePay")


            dtGradePay = dsGrade.Tables(0)
            cboClass.DataSource = dtGradePay
            cboClass.DisplayMember = "ClassName"
            ' dtTempGrade now references the same table bound to cboClass, not a copy.
            dtTempGrade = dtGradePay
            ' The array gets one slot more than the class rows: three classes, one with two grade
            ' pay rows, give four items and New String(4), which has five elements.
            rGrade = New String(cboClass.Items.Count) {}


        End If
        cboRotationPattern1.Items.Clear()
        ' Only rotation details whose shift matches a [ShiftMaster] row of the same organisation,
        ' branch and shift ID are listed.
        StrSql = "Select X.PatternName,Y.* From [RotationMaster] X INNER JOIN  " & _
        "(Select A.ShiftCode,A.ShiftName,B.SrNo,B.RotationID,B.Branch,A.ShiftID  From [ShiftMaster] A,[RotationDetails] B " & _
        "Where A.DeductorAssesseeNo=B.DeductorAssesseeNo  And A.BranchName=B.Branch And A.ShiftID=B.ShiftID And A.DeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString() & ") Y " & _
        " on X.RotationID=Y.RotationID Where X.DeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString()
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader


        If sqlReaderTPForms.HasRows = True Then
            Do While sqlReaderTPForms.Read = True

                ' Each item is one text line, RotationID | PatternName | ShiftCode | SrNo |
                ' Branch, with null names, codes and branches shown as empty text between the
                ' separators.
                cboRotationPattern1.Items.Add(sqlReaderTPForms("RotationID").ToString() + " | " + IIf(IsDBNull(sqlReaderTPForms("PatternName")) = True, "", sqlReaderTPForms("PatternName")) + " | " + IIf(IsDBNull(sqlReaderTPForms("ShiftCode")) = True, "", sqlReaderTPForms("ShiftCode")) + " | " + sqlReaderTPForms("SrNo").ToString() + " | " + IIf(IsDBNull(sqlReaderTPForms("Branch")) = True, "", sqlReaderTPForms("Branch")))
            Loop
        End If
        sqlReaderTPForms.Close()


        '-------Working At
        StrSql = "Select Distinct WorkingAT From [EmployeeInfo] Where DeductorId =" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(0).ToString() & " And WorkingAT Is Not Null And WorkingAT <> '' And WorkingAT not In (Select Distinct WorkingLocationOrUnit From [Organisation Working Units] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString() & ")"

        ' The first query takes working locations typed on this organisation's employees (by
        ' organisation ID) that are absent from the working units of
        ' TPFormMain.intDeductorAssesseeNo. The configured units of the selected organisation are
        ' appended to that same table afterwards.
        CheckDatabaseConnection()
        Dim ADWorkingAT As New SqlDataAdapter(StrSql, cnTpForms)

        ADWorkingAT.Fill(ds, "WorkingATList")
        dtWorkingAt = ds.Tables("WorkingATList")


        StrSql = "Select Distinct WorkingLocationOrUnit From [Organisation Working Units] Where DeductorAssesseeNo = " & intOrganisationAssesseeNo.ToString() & " And WorkingLocationOrUnit Is Not Null And WorkingLocationOrUnit <> ''"

        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader


        If sqlReaderTPForms.HasRows = True Then

            Do While sqlReaderTPForms.Read = True
                ' Rows are filled by position, so WorkingLocationOrUnit goes into the WorkingAT
                ' column of the table built by the first query.
                Dim rWorkingAT As DataRow = dtWorkingAt.NewRow
                rWorkingAT(0) = sqlReaderTPForms(0)
                dtWorkingAt.Rows.Add(rWorkingAT)
            Loop
        End If
        sqlReaderTPForms.Close()


        ' The combo lists employee-entered locations first and the configured units after them.
        cboWorkingAt.DataSource = dtWorkingAt
        cboWorkingAt.DisplayMember = dtWorkingAt.Columns(0).ColumnName

        'Assign Working Status
        StrSql = "Select Distinct Status From [Working Status] Where DedeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString() & " And DeducteeStatus=0 And  Status Is Not Null And Status <> ''"

        ' Only distinct, non-empty statuses whose DeducteeStatus is 0 are listed.
        CheckDatabaseConnection()
        Dim adWorkingStatus As New SqlDataAdapter(StrSql, cnTpForms)
        adWorkingStatus.Fill(ds, "WorkingStatus")
        dtWorkingStatus = ds.Tables("WorkingStatus")

        cboAssignWorkStatus.DataSource = dtWorkingStatus
        cboAssignWorkStatus.DisplayMember = dtWorkingStatus.Columns(0).ColumnName


        ' Pay Scale Range
        Dim adPayScaleRange As SqlDataAdapter

        ' The pay scale combo is emptied and unbound before its new table is attached.
        dtPayScaleRange = New DataTable
        cboPayscaleRange.DataSource = Nothing
        cboPayscaleRange.DisplayMember = Nothing
        cboPayscaleRange.Items.Clear()


        ' The LEFT JOIN yields one row for each branch-wise entry of a scale, or one row with null
        ' branch fields, and uses TPFormMain.intDeductorAssesseeNo rather than the selected
        ' organisation's number.
        StrSql = "Select A.PayScaleName,A.PayScaleID AS MasterID,A.BasicPay,A.SurchargeApplicable,A.IncrementSlab,A.Payscale,B.*  From [Pay Scales List] A Left Join " & _
                " (Select * From [Brancwise Pay Scale] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString() & ") B" & _
                "  On A.PayScaleID=B.PayScaleID Where A.DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString() & " Order BY B.Branch,A.PayScaleName"

        CheckDatabaseConnection()
        adPayScaleRange = New SqlDataAdapter(StrSql, cnTpForms)


        ' The full joined rows stay in the form-level PayScale DataSet; the combo below gets only
        ' the distinct scale names from it.
        adPayScaleRange.Fill(PayScale, "PayScale")

        dtPayScaleRange = PayScale.Tables("PayScale").DefaultView.ToTable(True, "PayScaleName")

        cboPayscaleRange.DataSource = dtPayScaleRange
        cboPayscaleRange.DisplayMember = dtPayScaleRange.Columns(0).ColumnName

        ' Starts the column list that grows with each salary head, deduction and fixed total
        ' below. Columns are appended in reader order, with salary and deduction heads
        ' interleaved, so this list does not follow the grid's column order.
        strSelectAllowance = "Select A.WorkingDays ,A.PaymentMode,A.PaymentDate "
        ' Setting RowCount to 0 first drops the previous organisation's cells. The summary then
        ' has 13 rows (12 months plus Total) and starts with 4 fixed columns.
        sprDeductions_Sheet1.RowCount = 0
        sprYearlyPaymentSummary_Sheet1.RowCount = 0
        sprYearlyPaymentSummary_Sheet1.RowCount = 13
        sprYearlyPaymentSummary_Sheet1.ColumnCount = 4

        ' Columns 0 to 3 are fixed, so the first dynamic column is 4.
        intLoopIndex = 4

        ' Rows run April to March, followed by the Total row at index 12.
        sprYearlyPaymentSummary_Sheet1.Cells(0, 0).Text = "APR"
        sprYearlyPaymentSummary_Sheet1.Cells(1, 0).Text = "MAY"
        sprYearlyPaymentSummary_Sheet1.Cells(2, 0).Text = "JUN"
        sprYearlyPaymentSummary_Sheet1.Cells(3, 0).Text = "JUL"
        sprYearlyPaymentSummary_Sheet1.Cells(4, 0).Text = "AUG"
        sprYearlyPaymentSummary_Sheet1.Cells(5, 0).Text = "SEP"
        sprYearlyPaymentSummary_Sheet1.Cells(6, 0).Text = "OCT"
        sprYearlyPaymentSummary_Sheet1.Cells(7, 0).Text = "NOV"
        sprYearlyPaymentSummary_Sheet1.Cells(8, 0).Text = "DEC"
        sprYearlyPaymentSummary_Sheet1.Cells(9, 0).Text = "JAN"
        sprYearlyPaymentSummary_Sheet1.Cells(10, 0).Text = "FEB"
        sprYearlyPaymentSummary_Sheet1.Cells(11, 0).Text = "MAR"
        sprYearlyPaymentSummary_Sheet1.Cells(12, 0).Text = "Total"



        ' Takes the structure of the latest financial year not after @FY. Each row pairs one
        ' salary head with one deduction head, and both must be non-null for the row to count.
        StrSql = "Select A.SalaryDetails,A.DeductionDetails From [Deductor Salary Structure] A  Where A.AssesseeNo=" & intOrganisationAssesseeNo.ToString() & " " & _
        " And A.FinancialYear=(Select Max(FinancialYear) From [Deductor Salary Structure] Where AssesseeNo=" & intOrganisationAssesseeNo.ToString() & _
        " And FinancialYear<=@FY) And A.SalaryDetails Is Not Null And A.DeductionDetails Is Not Null"

        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        ' @FY is the first four characters of strFY, compared with FinancialYear.
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(strFY, 4))
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

        ' When no structure is configured, three default allowance columns are used. No deduction
        ' rows are listed, and the Overtime and Total Earnings columns are not added in this
        ' branch. Nothing is selected for them: only a salary structure's heads have columns in
        ' [Monthly Salary Details].
        If sqlReaderTPForms.HasRows = False Then
            intLoopIndex = 4
            ' The grid grows by one column whenever the index reaches the last column. From 4
            ' columns, index 4 meets 4 >= 3 and makes 5 columns; index 5 then makes 6. The final
            ' ColumnCount assignment trims the spare.
            If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "Dearness Allowance"
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
            intLoopIndex = intLoopIndex + 1


            If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "HRA"
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
            intLoopIndex = intLoopIndex + 1

            If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "Conveyance Allowance"
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
            intLoopIndex = intLoopIndex + 1

        Else
            ' Salary And Deduction Structure Configured
            intLoopIndex = 4
            ' m counts the deduction heads written to sprDeductions; it is the row index for the
            ' next one.
            Dim m As Integer = 0

            Do While sqlReaderTPForms.Read = True


                If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
                ' sprDeductions starts with 0 rows and gets one more whenever m reaches the last
                ' non-empty row, so each new deduction has a row to go into.
                If m >= sprDeductions_Sheet1.NonEmptyRowCount - 1 Then sprDeductions_Sheet1.RowCount = sprDeductions_Sheet1.RowCount + 1

                ' Basic Pay* has the grid's fixed column 3, so it is selected but gets no column here.
                If sqlReaderTPForms("SalaryDetails") = "Basic Pay*" Then strSelectAllowance = strSelectAllowance & ",A.[Basic Pay*]"
                ' A blank head gets no column. Every other head gets the next locked column, a
                ' bracketed source column, and an AllowanceCollection entry, so that list holds
                ' the heads in grid order.
                If Trim(sqlReaderTPForms("SalaryDetails")) <> "" And sqlReaderTPForms("SalaryDetails") <> "Basic Pay*" Then
                    sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = sqlReaderTPForms("SalaryDetails")
                    sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
                    sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
                    strSelectAllowance = strSelectAllowance & ",A.[" & sqlReaderTPForms("SalaryDetails") & "]"
                    AllowanceCollection.Add(sqlReaderTPForms("SalaryDetails"))
                    intLoopIndex = intLoopIndex + 1
                End If

                ' Deduction heads are recorded only in sprDeductions here. Their grid columns are
                ' added after Total Earnings, but their source columns are appended to
                ' strSelectAllowance now.
                If Trim(sqlReaderTPForms("DeductionDetails")) <> "" Then
                    sprDeductions_Sheet1.Cells(m, 0).Text = sqlReaderTPForms("DeductionDetails")
                    m = m + 1
                    strSelectAllowance = strSelectAllowance & ",A.[" & sqlReaderTPForms("DeductionDetails") & "]"
                End If

            Loop

            ' Drops any spare row left by the growth check, so RowCount equals the number of
            ' deductions written.
            sprDeductions_Sheet1.RowCount = sprDeductions_Sheet1.NonEmptyRowCount
            ' When SpecialCommissionApplicable is set, one extra earnings column is added,
            ' labelled with strSpecialAll and sourced from SpecialCommission.
            If SpecialCommissionApplicable = True Then
                If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
                sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = TPFormMain.strSpecialAll
                sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
                sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
                strSelectAllowance = strSelectAllowance & ",A.SpecialCommission"
                intLoopIndex = intLoopIndex + 1
            End If

            If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "Overtime"
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
            strSelectAllowance = strSelectAllowance & ",A.Overtime"
            intLoopIndex = intLoopIndex + 1

            If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "Total Earnings"
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
            sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
            ' intSalaryColumnEnd marks the last earnings column. With two salary heads and no
            ' special commission, the heads take columns 4 and 5, Overtime 6 and Total Earnings 7,
            ' so it is 7.
            intSalaryColumnEnd = intLoopIndex
            intLoopIndex = intLoopIndex + 1

            ' One column for each deduction row, in the order the heads came from the reader,
            ' placed right after Total Earnings.
            For m = 0 To sprDeductions_Sheet1.NonEmptyRowCount - 1
                If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
                sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = sprDeductions_Sheet1.Cells(m, 0).Text
                sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
                sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
                intLoopIndex = intLoopIndex + 1
            Next

        End If

        ' Closed after both branches, before the permission queries run on the same connection.
        sqlReaderTPForms.Close()

        ' These seven closing columns are added whether or not a structure exists. PF, PT, TDS and
        ' SalaryPayable are appended to the column list; Total Deductions gets no source column,
        ' and Payment Date and Mode were already in the starting list.
        If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "PF"
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
        strSelectAllowance = strSelectAllowance & ",A.PF"
        intLoopIndex = intLoopIndex + 1

        If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "PT"
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
        strSelectAllowance = strSelectAllowance & ",A.PT"
        intLoopIndex = intLoopIndex + 1

        If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "TDS"
        sprYearlyPaymentSummary_Sheet1.ColumnHeader.Columns(intLoopIndex).Font = New Font("Microsoft Sans Sarif", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
        strSelectAllowance = strSelectAllowance & ",A.TDS"
        intLoopIndex = intLoopIndex + 1

        If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "Total Deductions"
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
        intLoopIndex = intLoopIndex + 1

        If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "Net Salary Payable"
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
        strSelectAllowance = strSelectAllowance & ",SalaryPayable"
        intLoopIndex = intLoopIndex + 1

        If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "Payment Date"
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
        intLoopIndex = intLoopIndex + 1

        If intLoopIndex >= sprYearlyPaymentSummary_Sheet1.ColumnCount - 1 Then sprYearlyPaymentSummary_Sheet1.ColumnCount = sprYearlyPaymentSummary_Sheet1.ColumnCount + 1
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Label = "Payment Mode"
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Width = sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).GetPreferredWidth
        sprYearlyPaymentSummary_Sheet1.Columns(intLoopIndex).Locked = True
        intLoopIndex = intLoopIndex + 1

        ' Trims the one-column lead left by the growth checks. With no structure, the three
        ' defaults take columns 4 to 6 and the closing seven take 7 to 13, so the grid ends with
        ' 14 columns.
        sprYearlyPaymentSummary_Sheet1.ColumnCount = intLoopIndex

        ' Non-admins take the access level from their PermittedOrganisations row for this
        ' organisation; a null level becomes empty text. Without a matching row,
        ' strAccessUserLevel keeps its previous value.
        If Not blnAdminLevel Then
            If PermittedOrganisations.Tables("PermittedOrganisations").Select("DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString()).Length > 0 Then
                strAccessUserLevel = IIf(IsDBNull(PermittedOrganisations.Tables(0).Select("DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString())(0).Item("AccessLevel")) = True, "", PermittedOrganisations.Tables(0).Select("DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString())(0).Item("AccessLevel"))
            End If

            ' The access levels are compared upper-cased on both sides, so the match ignores case.
            StrSql = "Select Securables,ReadWrite,ReadOnly From [EnterPrize Securables Details] Where Upper(AccessLevel)=@AccessLevel"
            CheckDatabaseConnection()
            adPermission = New SqlDataAdapter(StrSql, cnTpForms)
            adPermission.SelectCommand.Parameters.AddWithValue("@AccessLevel", UCase(strAccessUserLevel))
            ' Permissions was cleared at the start, so UserPermissions holds only the rows for the
            ' current access level.
            adPermission.Fill(Permissions, "UserPermissions")

        Else
            'Admin Level
            strAccessUserLevel = "Admin"
            StrSql = "Select Securables,ReadWrite,ReadOnly From [EnterPrize Securables Details] Where Upper(AccessLevel)=@AccessLevel"

            CheckDatabaseConnection()
            adPermission = New SqlDataAdapter(StrSql, cnTpForms)
            adPermission.SelectCommand.Parameters.AddWithValue("@AccessLevel", UCase(strAccessUserLevel))
            adPermission.Fill(Permissions, "UserPermissions")

        End If

        ' Selections are cleared after all rebinding, because binding a DataSource selects the
        ' first row.
        cboBranch.SelectedIndex = -1
        cboDepartment.SelectedIndex = -1
        cboDesignation.SelectedIndex = -1
        cboClass.SelectedIndex = -1
        cboWorkingAt.SelectedIndex = -1
        cboAssignWorkStatus.SelectedIndex = -1
        txtSearch.Text = ""
        cboSearchBy.SelectedIndex = 0
        ' Called directly with this event's sender and arguments, while
        ' blnOrganisationDataLoadInProgress is still True.
        cboFlterCondition_SelectedIndexChanged(sender, e)
        ' Cleared before LoadEmployeeList, so the employee list is built with the organisation
        ' load marked as finished.
        blnOrganisationDataLoadInProgress = False
        LoadEmployeeList()
' Shared end of the normal path and the error path. It restores the cursor, clears both flags and
' the shared command, and closes the reader; closing an already-closed SqlDataReader has no
' effect.
L0:
        Me.Cursor = Cursors.Default
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        blnOrganisationDataLoadInProgress = False
        blnEmpDetailChanged = False
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Exit Sub
L1:
        ' Logs the error text under this handler's name; Resume L0 then clears the error and
        ' continues with the cleanup.
        LogError(Err.Description, "cboCompanyList_SelectedIndexChanged", True)
        Resume L0
    End Sub

End Class
