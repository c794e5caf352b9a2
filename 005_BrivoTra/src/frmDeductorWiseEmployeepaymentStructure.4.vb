' Sets up and saves a payroll payment form: it tries to create the PFeReturn table, applies theme
' images and grid locks, fills the branch, department, group, working-at and month combos from the
' database, and writes edited payment rows back. The loaders and the saver share the form-level
' connection cnTpForms and the StrSql, sqlCmdTPForms and sqlReaderTPForms fields; each clears the
' SQL text and command and closes the reader at its exit label. The month lists need
' cboFinancialYear to already hold text whose first four characters are the year.
' UpdateSalarySheet uses that year, the cboMonth text and the grid column index fields as the keys
' of every row it saves.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region "Global"

#End Region


#Region "Define Table PFeReturn"
    ''' <summary>
    ''' Tries to create the PFeReturn table, keyed by an identity SrNo that starts at 1 and steps by
    ''' 1, with a clustered primary key on SrNo.
    ''' </summary>
    Private Sub UpdateTableInfo()
        Dim cmdPan As New SqlClient.SqlCommand
        CheckDatabaseConnection()
        ' Errors are ignored from here on, so a CREATE TABLE that fails, for example because the
        ' table already exists, leaves the procedure quietly without changing the existing table.
        On Error Resume Next
        StrSql = "CREATE TABLE [dbo].[PFeReturn](" & _
            vbTab & "[DeductorAssesseeNo] [bigint] NULL," & _
            vbTab & "[FY] [bigint] NULL," & _
            vbTab & "[EmployeeID] [bigint] NULL," & _
            vbTab & "[SrNo] [bigint] IDENTITY(1,1) NOT NULL," & _
            vbTab & "[PFMonth] [nvarchar](10) NULL," & _
            vbTab & "[MemberId] [int] NULL," & _
            vbTab & "[MemberName] [nvarchar](100) NULL," & _
            vbTab & "[EPFWages] [int] NULL," & _
            vbTab & "[EPSWages] [int] NULL," & _
            vbTab & "[EPFContDue] [int] NULL," & _
            vbTab & "[EPFContRemmited] [int] NULL," & _
            vbTab & "[EPSContDue] [int] NULL," & _
            vbTab & "[EPSContRemmited] [int] NULL," & _
            vbTab & "[DiffEPFSContDue] [int] NULL," & _
            vbTab & "[DiffEPFSContRemmited] [int] NULL," & _
            vbTab & "[NCPDays] [int] NULL," & _
            vbTab & "[RefOfAdvance] [int] NULL," & _
            vbTab & "[ArrearEPFWages] [int] NULL," & _
            vbTab & "[ArrearEPFEEShare] [int] NULL," & _
            vbTab & "[ArrearEPFERShare] [int] NULL," & _
            vbTab & "[ArrearEPS] [int] NULL," & _
            vbTab & "[FatherName] [nvarchar](100) NULL," & _
            vbTab & "[RelationspWithMem] [nvarchar](10) NULL," & _
            vbTab & "[DOB] [nvarchar](10) NULL," & _
            vbTab & "[Gender] [nvarchar](10) NULL," & _
            vbTab & "[DateofJoinEPF] [nvarchar](10) NULL," & _
            vbTab & "[DateofJoinEPS] [nvarchar](10) NULL," & _
            vbTab & "[DateofExitfrmEPF] [nvarchar](10) NULL," & _
            vbTab & "[DateofExitfrmEPS] [nvarchar](10) NULL," & _
            vbTab & "[Reasonforleaving] [nvarchar](150) NULL, CONSTRAINT [PK_PFeReturn] PRIMARY KEY CLUSTERED (" & _
            vbTab & "[SrNo] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
        cmdPan = New SqlClient.SqlCommand(StrSql, cnTpForms)
        cmdPan.ExecuteNonQuery()
        cmdPan = Nothing
    End Sub
#End Region

#Region "Form Setting"
    ''' <summary>
    ''' Maximizes the form, optionally applies theme images, then sets the start-up visibility,
    ''' locking and look of the grids and fields.
    ''' </summary>
    Private Sub FormSettings()

        WindowState = FormWindowState.Maximized
        ' Theme images are not stored on this form; they are borrowed from buttons on
        ' frmAttaindenceRegForm, so that form's buttons must hold the images before this runs.
        If blnApplyColorTheme Then
            BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            BackgroundImageLayout = ImageLayout.Stretch

            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Panel3.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Panel2.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            grpLoanAdjustment.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            btnFillFromManualAttendanceRegister.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnFillFromAttendanceRegister.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

            btnDefinedOpeningBalance.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnLoanInstallmentSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnSaveLeavesOpeningBalance.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnCancelOpeningBalance.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

            PaymentDetails.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            butDeleteAllPaymentDetaills.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            butSaveAttendanceDetails.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnSaveArrears.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnCloseArrears.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnImportAllowanceAndDeductionTemplate.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            butImportAttendanceTemplate.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnAutoCalculateArrears.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            butImportAttendanceTemplate.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

            pnlautoCalculateArrears.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            pnlautoCalculateArrears.BackgroundImageLayout = ImageLayout.Stretch
            grpArreares.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            grpArreares.BackgroundImageLayout = ImageLayout.Stretch
        End If

        ' The loan adjustment group, the opening balance panel and the export label all start
        ' hidden, and other code has to show them when needed.
        grpLoanAdjustment.Visible = False

        cboFinancialYear.ForeColor = Color.BlueViolet



        sprAttaindenceReg_Sheet1.RowHeader.Columns(1).BackColor = Color.White
        sprAttaindenceReg_Sheet1.SheetCornerStyle.BackColor = Color.FromArgb(CType(227, Byte), CType(244, Byte), CType(255, Byte))

        sprpaymentSummary_Sheet1.RowHeader.Columns(1).BackColor = Color.White
        sprpaymentSummary_Sheet1.RowHeader.Columns(1).Border = New FarPoint.Win.LineBorder(Color.LightSlateGray, 0)
        sprpaymentSummary_Sheet1.RowHeader.Columns(1).CellType = New TextCellType
        sprAttaindenceReg_Sheet1.RowHeader.Columns(1).Border = New FarPoint.Win.LineBorder(Color.LightSlateGray, 0)
        sprpaymentSummary_Sheet1.RowHeader.Columns(1).CellType = New TextCellType

        sprAttaindenceReg_Sheet1.GrayAreaBackColor = Color.FromArgb(CType(227, Byte), CType(244, Byte), CType(255, Byte))
        sprAttaindenceReg_Sheet1.Columns(1).Font = New Font("MS Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        ' Column 0 of the attendance grid is hidden, and columns 0 to 2 are locked so that the
        ' user cannot edit them.
        sprAttaindenceReg_Sheet1.Columns(0).Visible = False

        sprAttaindenceReg_Sheet1.Columns(0).Locked = True
        sprAttaindenceReg_Sheet1.Columns(1).Locked = True
        sprAttaindenceReg_Sheet1.Columns(2).Locked = True

        pnlOpeningBalance.Visible = False
        lblExport.Visible = False

        ' Registry read errors are skipped, and Val turns any non-numeric stored margin into 0
        ' before it is shown in the text boxes.
        On Error Resume Next
        txtTop.Text = Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Payslip Top Margin"))
        txtLeft.Text = Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Payslip Left Margin"))
    End Sub
#End Region

#Region "Load Branch combo"
    ''' <summary>
    ''' Fills the branch, department, group and working-at combos, each with an "ALL" entry inserted
    ''' at index 0 so that the first choice means no filter.
    ''' </summary>
    Private Sub LoadBranchCombo()
        On Error GoTo ERR1
        Dim adDeptList As New SqlClient.SqlDataAdapter
        Dim adGroupList As New SqlClient.SqlDataAdapter
        Dim adWorkingAT As New SqlClient.SqlDataAdapter
        Dim dsLists As New DataSet
        Dim DeptList As New DataTable
        Dim GroupList As New DataTable
        Dim BranchListTable As New DataTable
        Dim WorkingAT As New DataTable
        Dim BranchRow As DataRow

        ' Reopens the shared connection from the decrypted registry connection string when it is
        ' closed or broken, before any query in this procedure runs.
        If cnTpForms.State = ConnectionState.Broken Or cnTpForms.State = ConnectionState.Closed Then
            strSqlConnection = DecryptString(strRegConnectionString)
            cnTpForms = New SqlClient.SqlConnection(strSqlConnection)
            cnTpForms.Open()
        End If

        ' The data source is cleared before Items.Clear, because the items of a combo cannot be
        ' changed while it is bound.
        cboBranch.DataSource = Nothing
        cboBranch.Items.Clear()

        ' The selected office type decides where branches come from: index 0 reads [Employee
        ' Branch Info], index 1 reads [Deductor Sub Branch List], and any other index gives a
        ' combo holding only "ALL".
        Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
            Case 0
                StrSql = "Select BranchName,State, Email" & " From [Employee Branch Info]" & " Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                ' Any login name except ADMIN, compared without regard to case, sees only the
                ' branches listed for that user in [UserBranchPermission]; @UserName is compared
                ' to the upper-cased stored name.
                If UCase(strLoginUserName) <> "ADMIN" Then
                    StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & ")"
                End If
                StrSql = StrSql & " And BranchName Is Not Null And BranchName <> ''" _
                               & " Order By BranchName"
            Case 1
                StrSql = "Select BranchName,State" & " From [Deductor Sub Branch List]" & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
                If UCase(strLoginUserName) <> "ADMIN" Then
                    StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & ")"
                End If
                StrSql = StrSql & " And BranchName Is Not Null And BranchName <> ''" _
                               & " Order By BranchName"
            Case Else
                StrSql = ""
        End Select

        If StrSql <> "" Then
            CheckDatabaseConnection()
            adBranchList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            ' The parameter is added even for ADMIN, whose query has no @UserName, so the same
            ' adapter code serves both forms of the query.
            adBranchList.SelectCommand.Parameters.AddWithValue("@UserName", If(UCase(strLoginUserName), ""))
            ' Branch rows go into the form-level BranchList data set and adapter, not into the
            ' local dsLists used by the other three combos.
            adBranchList.Fill(BranchList, "BranchList")
            BranchListTable = BranchList.Tables("BranchList")
            ' For example, if the query returns the branches East and West, the combo shows ALL,
            ' East, West, because the new row is placed at index 0 and the list is ordered by
            ' name.
            BranchRow = BranchListTable.NewRow
            BranchRow.Item(0) = "ALL"
            BranchListTable.Rows.InsertAt(BranchRow, 0)
            cboBranch.DataSource = BranchListTable
            cboBranch.DisplayMember = BranchListTable.Columns(0).ColumnName
        Else
            cboBranch.Items.Add("ALL")
        End If

        cboDepartment.Items.Clear()
        cboClass.Items.Clear()

        StrSql = "Select Distinct Departmentname" _
                & " From [Employee Department Info] " _
                & " Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + " And Departmentname Is Not Null And Departmentname <> ' '" _
                & " order By Departmentname"
        CheckDatabaseConnection()
        adDeptList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adDeptList.Fill(dsLists, "DEPT")
        DeptList = dsLists.Tables("DEPT")
        BranchRow = DeptList.NewRow
        BranchRow.Item(0) = "ALL"
        DeptList.Rows.InsertAt(BranchRow, 0)
        cboDepartment.DataSource = DeptList
        cboDepartment.DisplayMember = DeptList.Columns(0).ColumnName


        ' Group and WorkingAT are both filtered by intDeductorId, whereas the branch and
        ' department lists use intDeductorAssesseeNo.
        StrSql = "Select Distinct [Group] From [EmployeeInfo]" _
                & " Where DeductorId=" + intDeductorId.ToString + "" _
                & " ANd [Group] Is Not Null And [Group] <> '' Order By [Group]"

        CheckDatabaseConnection()
        adGroupList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adGroupList.Fill(dsLists, "CLASS")
        GroupList = dsLists.Tables("CLASS")
        BranchRow = GroupList.NewRow
        BranchRow.Item(0) = "ALL"
        GroupList.Rows.InsertAt(BranchRow, 0)

        cboClass.DataSource = GroupList
        cboClass.DisplayMember = GroupList.Columns(0).ColumnName

        StrSql = "Select Distinct WorkingAT From [EmployeeInfo]" _
               & " Where DeductorId=" + intDeductorId.ToString + "" _
               & " And WorkingAT Is Not Null And WorkingAT <> '' Order By WorkingAT"

        CheckDatabaseConnection()
        adWorkingAT = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adWorkingAT.Fill(dsLists, "WORKINGAT")
        WorkingAT = dsLists.Tables("WORKINGAT")
        BranchRow = WorkingAT.NewRow
        BranchRow.Item(0) = "ALL"
        WorkingAT.Rows.InsertAt(BranchRow, 0)

        cboWorkingAT.DataSource = WorkingAT
        cboWorkingAT.DisplayMember = WorkingAT.Columns(0).ColumnName

' The cleanup runs on both success and error, so the shared command is dropped and any open shared
' reader is closed either way.
EXIT1:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If Not (sqlReaderTPForms Is Nothing) Then
            sqlReaderTPForms.Close()
        End If
        Exit Sub

ERR1:
        LogError(Err.Description, "frmDeductorWiseEmployeepaymentStructure - LoadBranchCombo", True)
        Resume EXIT1
    End Sub
#End Region

#Region "Load Month Combo"
    ''' <summary>
    ''' Sets month and week defaults, then replaces them from the deductor's financial-year range
    ''' settings and fills the month and arrears combos in the order that the starting month gives.
    ''' </summary>
    Private Sub LoadMonthCombo()
        On Error GoTo ERR1
        CheckDatabaseConnection()

        Dim strMonthList1() As String = New String() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
        Dim strMonthList2() As String = New String() {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}

        cboMonth.ForeColor = Color.BlueViolet
        cboMonth.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' These defaults stay in force when no range row is found; cboMonth then keeps its old
        ' items, while the two arrears combos stay empty because they were cleared here.
        strMonthStart = "01"
        strMonthEnd = "Month End"
        MonthStartStatuas = 1
        strWeekStartFrom = "MON"
        cboArrearsReceivedFrom.Items.Clear()
        cboArrearsTo.Items.Clear()
        ' Uses the latest range row whose FinancialYear is not after the selected year. For
        ' example, with "2023-24" selected, @FY is "2023"; if rows exist for 2020 and 2022, the
        ' 2022 row is used.
        StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + " And FinancialYear=(Select Max(FinancialYear)" _
                    & " From [Deductor FY Range Info] Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + " And " _
                    & "  FinancialYear<=@FY )"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

        If sqlReaderTPForms.HasRows Then
            If sqlReaderTPForms.Read Then
                strMonthStart = IIf(IsDBNull(sqlReaderTPForms.Item("MonthStartFrom")), "01", sqlReaderTPForms.Item("MonthStartFrom"))
                strMonthEnd = IIf(IsDBNull(sqlReaderTPForms.Item("MonthEndAT")), "Month End", sqlReaderTPForms.Item("MonthEndAT"))
                ' A null MonthOF falls back to MonthStart.From_Cureent_Month, while the default
                ' set before the query is the literal 1.
                MonthStartStatuas = IIf(IsDBNull(sqlReaderTPForms.Item("MonthOF")), MonthStart.From_Cureent_Month, sqlReaderTPForms.Item("MonthOF"))
                strWeekStartFrom = IIf(IsDBNull(sqlReaderTPForms.Item("WeekStartFrom")), "MON", sqlReaderTPForms.Item("WeekStartFrom"))
                ' intWeekstartFrom is only set when a row is read, so without a row it keeps its
                ' earlier value.
                intWeekstartFrom = WeekDayNumber(strWeekStartFrom)
                If IsDBNull(sqlReaderTPForms.Item("StartingYear")) = False Then
                    ' With MAR, the lists run from MAR to FEB and intMonthRange is 1. With APR,
                    ' the lists run from APR to MAR and intMonthRange is 2. Any other value sets
                    ' intMonthRange to 1 and fills no list, and a null StartingYear changes
                    ' neither.
                    Select Case sqlReaderTPForms.Item("StartingYear")
                        Case "MAR"
                            intMonthRange = 1
                            cboMonth.Items.Clear()
                            cboMonth.Items.AddRange(strMonthList2)
                            cboArrearsReceivedFrom.Items.AddRange(strMonthList2)
                            cboArrearsTo.Items.AddRange(strMonthList2)
                        Case "APR"
                            intMonthRange = 2
                            cboMonth.Items.Clear()
                            cboMonth.Items.AddRange(strMonthList1)
                            cboArrearsReceivedFrom.Items.AddRange(strMonthList1)
                            cboArrearsTo.Items.AddRange(strMonthList1)
                        Case Else
                            intMonthRange = 1
                    End Select

                End If
                ' The reader is closed here and again at EXIT1; the second close is on an already
                ' closed reader.
                sqlReaderTPForms.Close()
            End If
        End If

EXIT1:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If Not (sqlReaderTPForms Is Nothing) Then
            sqlReaderTPForms.Close()
        End If
        Exit Sub

ERR1:
        LogError(Err.Description, "frmDeductorwiseEmployeepaymentStructure - LoadMonthCombo", True)
        Resume EXIT1
    End Sub
#End Region


    ''' <summary>
    ''' Writes the payment date, mode, made flag and instrument details of each grid row to [Monthly
    ''' Salary Details] for the selected year and month, and copies valid payment dates into
    ''' [Employee TDS Details].
    ''' </summary>
    Private Sub UpdateSalarySheet()
        On Error GoTo ERR1
        'Checking the value of blnreadonly and blnadminlevel
        'If the rights of the user is only to read the data then the update is set to be unavailable
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub

        CheckDatabaseConnection()
        'Update only if the row is changed
        If blnSalarySheetChanged = True Then
            Dim intRowCounter As Integer
            ' The loop stops at NonEmptyRowCount - 2, so the last non-empty row of the payment
            ' summary grid is never written. With five filled rows, rows 0 to 3 are saved.
            For intRowCounter = 0 To sprpaymentSummary_Sheet1.NonEmptyRowCount - 2

                ' PaymentMade is put into the SQL as a literal: 1 when the cell value equals True,
                ' and 0 otherwise, including for an empty cell.
                StrSql = "Update [Monthly Salary Details] Set PaymentDate=@PaymentDate," & _
                         "PaymentMode=@PaymentMode," & _
                         "PaymentMade=" & IIf(sprpaymentSummary_Sheet1.Cells(intRowCounter, intPaymentMadeColumn).Value = True, 1, 0).ToString & ", " & "InstrumentDetails=@InstrumentDetails" & _
                         " Where DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + " And EmployeeID=@EmployeeID" & _
                         " And FY=@FY And SalMonth=@SalMonth"
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@PaymentDate", sprpaymentSummary_Sheet1.Cells(intRowCounter, intPaymentDateColumn).Text)
                sqlCmdTPForms.Parameters.AddWithValue("@PaymentMode", sprpaymentSummary_Sheet1.Cells(intRowCounter, intPaymentModeColumn).Text)
                sqlCmdTPForms.Parameters.AddWithValue("@InstrumentDetails", sprpaymentSummary_Sheet1.Cells(intRowCounter, intInstrumentDetailColumn).Text)
                ' Column 0 of each row must hold the EmployeeID; it is the row key, together with
                ' the assessee number, the year and cboMonth.Text as SalMonth.
                sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(intRowCounter, 0).Text.ToString)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                ' A CommandTimeout of 0 lets each update run without a time limit.
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()

                ' Update data payment date used for Employee TDS report and Form 3BA
                If IsDate(sprpaymentSummary_Sheet1.Cells(intRowCounter, intPaymentDateColumn).Text) = True Then
                    StrSql = "Update [Employee TDS Details] Set DateOfPayment=@DateOfPayment" & _
                          " Where  DeductorAssesseeNo=" + intDeductorAssesseeNo.ToString + " And EmployeeID=@EmployeeID" & _
                          " And FY=@FY And  MonthName =@MonthName"
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@DateOfPayment", Format(DateValue(sprpaymentSummary_Sheet1.Cells(intRowCounter, intPaymentDateColumn).Text), "MM/dd/yyyy"))
                    sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(intRowCounter, 0).Text.ToString)
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    sqlCmdTPForms.Parameters.AddWithValue("@MonthName", cboMonth.Text)
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                End If

            Next

        End If

' Reached after success or after an error; in both cases the changed flag is cleared, so after an
' error the rows not yet saved are not tried again until the grid is edited.
EXIT1:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If Not (sqlReaderTPForms Is Nothing) Then
            sqlReaderTPForms.Close()
        End If
        blnSalarySheetChanged = False
        Exit Sub

' The error is logged and control goes to EXIT1, which ends the loop at the failing row.
ERR1:
        LogError(Err.Description, "UpdateSalarySheet", True)
        Resume EXIT1
    End Sub


End Class
