''' <summary>
''' Lists employees whose birthday falls in a chosen month, or whose joining or leaving date falls
''' inside that month's pay period, filtered by branch, class, department and work location. Loading
''' the form fills the filter combos and mirrors the organisation's financial year, which triggers
''' the year handler. That handler reads the period settings for the year, refills the month list
''' and preselects a month, which in turn works out the from/to dates and reloads the grid. The
''' period fields set in LoadMonthCombo, together with the global intMonthRange, are read by the
''' month handler, so the month list must be loaded before any month is chosen. Three check boxes
''' pick the mode and the date column shown, and the grid can be exported or printed.
''' </summary>
Public Class frmEmployeeDOJDOLDOBDetails

    ''' <summary>
    ''' Replaced in LoadBranchCombo by an adapter built on the branch query for the current office
    ''' type.
    ''' </summary>
    Dim adBranchList As New SqlClient.SqlDataAdapter
    Dim adAllowanceSlab As New SqlClient.SqlDataAdapter
    Dim adAllowanceFormulae As New SqlClient.SqlDataAdapter
    Dim adTDSToDeduct As New SqlClient.SqlDataAdapter
    Dim adPTSlab As New SqlClient.SqlDataAdapter
    Dim adOvertimeRate As New SqlClient.SqlDataAdapter
    Dim adPayScale As New SqlClient.SqlDataAdapter
    Dim adAdvance As New SqlClient.SqlDataAdapter
    Dim adLoadInstallMent As New SqlClient.SqlDataAdapter
    Dim adArrears As New SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Holds the branch table that cboBranch is bound to, so the bound rows live as long as the
    ''' form does.
    ''' </summary>
    Dim BranchList As New DataSet
    Dim dsAllowanceSlab As New DataSet
    Dim dsAllowanceFormulae As New DataSet
    Dim dsTDSToDeduct As New DataSet
    Dim dsPTSLab As New DataSet
    Dim dsOvertimeRate As New DataSet
    Dim dsPayScale As New DataSet
    Dim dsAdvance As New DataSet
    Dim dsLoanInstallment As New DataSet
    Dim dsArrears As New DataSet
    Dim dsLeavesOpeningBalance As New DataSet
    Dim dsMonthlyTarget As New DataSet
    ''' <summary>
    ''' Financial year text copied from the organisation index form at load. The month handler reads
    ''' its first four characters and characters six to nine as the two calendar years.
    ''' </summary>
    Dim strFY As String
    ''' <summary>
    ''' Day on which a custom period starts. It defaults to "01" and is overwritten from the year's
    ''' FY range row.
    ''' </summary>
    Dim strMonthStart As String
    ''' <summary>
    ''' Either the sentinel "Month End", meaning the period is the whole calendar month, or a day
    ''' number on which a custom period ends.
    ''' </summary>
    Dim strMonthEnd As String
    Dim strWeekStartFrom As String
    ''' <summary>
    ''' When 1, a custom period starts in the selected month and ends in the next one. Any other
    ''' value makes it start in the previous month and end in the selected one.
    ''' </summary>
    Dim MonthStartStatuas As Integer
    Dim intNoOfWeeks As Integer

    ''' <summary>
    ''' Makes the form a child window of the main MDI form as soon as it is constructed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = frmTaxProMainForm

    End Sub

    ''' <summary>
    ''' The order of steps matters. The combos must be bound before their index is set to 0, and
    ''' setting the year index fires the year handler, which loads months and selects one, which in
    ''' turn loads the grid.
    ''' </summary>
    Private Sub frmEmployeeDOJDOLDOBDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        ' With the colour theme on, reuses background images already assigned to controls on
        ' another form.
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' The year is captured here from the organisation index form, and the month handler later
        ' reads strFY rather than this form's combo.
        strFY = frmOrganisationIndex.cboFinancialYear.Text
        cboFinancialYear.Items.Clear()
        ' Uses the same year list as the organisation index, so copying its SelectedIndex below
        ' selects the same year here.
        cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
        Call LoadBranchCombo()
        cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
        cboBranch.SelectedIndex = 0
        cboClass.SelectedIndex = 0
        cboDepartment.SelectedIndex = 0
        cboWorkingAT.SelectedIndex = 0
        ' Falls back to the first month when the year handler left none selected.
        If cboMonth.SelectedIndex = -1 Then cboMonth.SelectedIndex = 0
        sprEmployeeList.Width = Me.Width - 70
        sprEmployeeList.Height = Me.Height - Panel1.Height - 50
        ' Checking this fires chkDOB_CheckedChanged, which hides the other date columns and loads
        ' the list. If the box is already checked, no event fires.
        chkDOB.Checked = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the branch, department, class and work-location combos from the database. Each table
    ''' gets an "ALL" row at index 0, which LoadEmployeeList treats as no filter.
    ''' </summary>
    Private Sub LoadBranchCombo()

        Try
            Dim adDepartmentList As New SqlClient.SqlDataAdapter
            Dim adClassList As New SqlClient.SqlDataAdapter
            Dim dsBranchList As New DataSet
            Dim dtDepartment As New DataTable
            Dim dtClass As New DataTable
            Dim dsBranch As New DataTable
            Dim dtWorkingAT As New DataTable
            Dim dr As DataRow

            Application.DoEvents()

            ' The binding is removed first because Items cannot be cleared while the combo has a
            ' DataSource.
            cboBranch.DataSource = Nothing
            cboBranch.Items.Clear()
            ' Office type 0 reads the employee branch table and 1 reads the sub-branch list. Any
            ' other type leaves StrSql empty, so the combo gets a single "ALL" item and no query
            ' runs.
            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                Case 0
                    StrSql = "Select BranchName,State, Email From [Employee Branch Info] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                    ' Users other than ADMIN, compared in upper case, only see branches listed for
                    ' them in the permission table. The @UserName parameter holds the upper-cased
                    ' login name.
                    If UCase(strLoginUserName) <> "ADMIN" Then
                        StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    End If
                    StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
                Case 1
                    StrSql = "Select BranchName,State From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
                    If UCase(strLoginUserName) <> "ADMIN" Then
                        StrSql = StrSql & " And BranchName In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    End If
                    StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
                Case Else
                    StrSql = ""
            End Select

            If StrSql <> "" Then
                adBranchList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                ' The parameter is added every time, even when the ADMIN query text does not
                ' reference it.
                adBranchList.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
                adBranchList.Fill(Me.BranchList, "BranchList")
                dsBranch = Me.BranchList.Tables("BranchList")
                ' A fresh row with only its first column set to "ALL". Inserting it at position 0
                ' puts it ahead of the alphabetically ordered names.
                dr = dsBranch.NewRow()
                dr(0) = "ALL"
                dsBranch.Rows.InsertAt(dr, 0)
                cboBranch.DataSource = dsBranch
                cboBranch.DisplayMember = dsBranch.Columns(0).ColumnName
            Else
                cboBranch.Items.Add("ALL")
            End If

            'LOAD DEPARTMENT 
            cboDepartment.Items.Clear()
            cboClass.Items.Clear()

            ' Departments come from the department table keyed by DeductorAssesseeNo, while class
            ' and work location below come from EmployeeInfo keyed by DeductorId.
            StrSql = "Select Distinct Departmentname From [Employee Department Info]  Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Departmentname Is Not Null And Departmentname <> ' ' order By Departmentname"
            adDepartmentList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adDepartmentList.Fill(dsBranchList, "DEPT")
            dtDepartment = dsBranchList.Tables("DEPT")
            dr = dtDepartment.NewRow()
            dr(0) = "ALL"
            dtDepartment.Rows.InsertAt(dr, 0)
            cboDepartment.DataSource = dtDepartment
            cboDepartment.DisplayMember = dtDepartment.Columns(0).ColumnName

            ' Cbo_Group_Location load
            StrSql = "Select Distinct [Group] From [EmployeeInfo] " &
                      "Where DeductorId=" & intDeductorId.ToString & " ANd [Group] Is Not Null And [Group] <> '' " &
                      "Order By [Group]"
            adClassList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adClassList.Fill(dsBranchList, "CLASS")
            dtClass = dsBranchList.Tables("CLASS")
            dr = dtClass.NewRow()
            dr(0) = "ALL"
            dtClass.Rows.InsertAt(dr, 0)
            cboClass.DataSource = dtClass
            cboClass.DisplayMember = dtClass.Columns(0).ColumnName

            ' Check WokingAt load
            StrSql = "Select Distinct WorkingAT From [EmployeeInfo] " &
                     "Where DeductorId=" & intDeductorId.ToString & " " &
                      "And WorkingAT Is Not Null And WorkingAT <> '' " &
                      "Order By WorkingAT"
            Dim adWorkingAT As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adWorkingAT.Fill(dsBranchList, "WORKINGAT")
            dtWorkingAT = dsBranchList.Tables("WORKINGAT")
            dr = dtWorkingAT.NewRow()
            dr(0) = "ALL"
            dtWorkingAT.Rows.InsertAt(dr, 0)
            cboWorkingAT.DataSource = dtWorkingAT
            cboWorkingAT.DisplayMember = dtWorkingAT.Columns(0).ColumnName

        Catch ex As Exception
            ' Any failure is logged under this routine's name, and the combos keep whatever was
            ' bound before the error.
            Call LogError(ex.Message, "LoadBranchCombo", True)
        Finally
            ' Resets the shared SQL text and command, and closes the shared reader if one is still
            ' open.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the period settings in effect for the selected year and refills the month list in the
    ''' order given by StartingYear. It sets intMonthRange to 1 for a March-first list or 2 for an
    ''' April-first list.
    ''' </summary>
    Private Sub LoadMonthCombo()
        Try
            ' The April-first list is used when intMonthRange is 2. The March-first list below is
            ' used when it is 1.
            Dim strFromMonth() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
            Dim strFromMonthMarStart() As String = {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}

            ' Load Month Combo
            cboMonth.ForeColor = System.Drawing.Color.BlueViolet
            cboMonth.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            ' These defaults stand when the year has no settings row: 1st to month end, period in
            ' the current month, weeks from Monday.
            strMonthStart = "01" : strMonthEnd = "Month End" : MonthStartStatuas = 1 : strWeekStartFrom = "MON"
            ' Picks the most recent settings row not later than the selected year. For example,
            ' with rows for 2019 and 2022 and a selected year starting 2024, the 2022 row is used.
            StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " " &
                     "And FinancialYear=(Select Max(FinancialYear) From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And   FinancialYear<=@FinancialYear )"

            ' Check for Calendar Year and Financial year
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                If sqlReaderTPForms.Read = True Then
                    ' IIf evaluates both branches, and each DBNull column falls back to the same
                    ' default set above.
                    strMonthStart = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")) = True, "01", sqlReaderTPForms("MonthStartFrom"))
                    strMonthEnd = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")) = True, "Month End", sqlReaderTPForms("MonthEndAT"))
                    MonthStartStatuas = IIf(IsDBNull(sqlReaderTPForms("MonthOF")) = True, MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF"))
                    strWeekStartFrom = IIf(IsDBNull(sqlReaderTPForms("WeekStartFrom")) = True, "MON", sqlReaderTPForms("WeekStartFrom"))
                    ' A null StartingYear leaves the month list and intMonthRange exactly as a
                    ' previous call left them.
                    If IsDBNull(sqlReaderTPForms("StartingYear")) = False Then
                        Select Case sqlReaderTPForms("StartingYear")
                            Case "MAR"
                                intMonthRange = 1 : cboMonth.Items.Clear() : cboMonth.Items.AddRange(strFromMonthMarStart)
                            Case "APR"
                                intMonthRange = 2 : cboMonth.Items.Clear() : cboMonth.Items.AddRange(strFromMonth)
                            ' An unrecognised StartingYear sets the March-first range without
                            ' refilling the items.
                            Case Else
                                intMonthRange = 1
                        End Select
                    End If
                    sqlReaderTPForms.Close()
                End If
            End If
        Catch ex As Exception
            Call LogError(ex.Message, "LoadMonthCombo", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the months for the chosen year and then preselects one. Each assignment to
    ''' cboMonth.SelectedIndex fires the month handler, which sets the dates and reloads the grid.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        If cboFinancialYear.SelectedIndex = -1 Then Exit Sub
        Call LoadMonthCombo()
        ' These licence types without the payroll module always start on the first month of the
        ' list.
        If (LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER Or LicenseType = License_Type.DEMO_EXPIRED) And blnPayRollModule = False Then
            cboMonth.SelectedIndex = 0
        Else
            intMonth = Month(Today)
            ' In the April-first list the choice is the month before today, with April clamped to
            ' index 0. For example, in August (8) index 3 is chosen, which is JUL, and in January
            ' index 8 is chosen, which is DEC.
            If intMonthRange = 2 Then
                Select Case intMonth
                    Case 1 : cboMonth.SelectedIndex = 8
                    Case 2 : cboMonth.SelectedIndex = 9
                    Case 3 : cboMonth.SelectedIndex = 10
                    Case 4 : cboMonth.SelectedIndex = 0
                    Case 5 : cboMonth.SelectedIndex = 0
                    Case 6 : cboMonth.SelectedIndex = 1
                    Case 7 : cboMonth.SelectedIndex = 2
                    Case 8 : cboMonth.SelectedIndex = 3
                    Case 9 : cboMonth.SelectedIndex = 4
                    Case 10 : cboMonth.SelectedIndex = 5
                    Case 11 : cboMonth.SelectedIndex = 6
                    Case 12 : cboMonth.SelectedIndex = 7
                    Case Else : cboMonth.SelectedIndex = 0
                End Select
            Else
                ' In the March-first list the same previous-month rule applies with March clamped
                ' to index 0. For example, in May index 1 is chosen, which is APR, and in January
                ' index 9 is chosen, which is DEC.
                Select Case Month(Today)
                    Case 1 : cboMonth.SelectedIndex = 9
                    Case 2 : cboMonth.SelectedIndex = 10
                    Case 3 : cboMonth.SelectedIndex = 0
                    Case 4 : cboMonth.SelectedIndex = 0
                    Case 5 : cboMonth.SelectedIndex = 1
                    Case 6 : cboMonth.SelectedIndex = 2
                    Case 7 : cboMonth.SelectedIndex = 3
                    Case 8 : cboMonth.SelectedIndex = 4
                    Case 9 : cboMonth.SelectedIndex = 5
                    Case 10 : cboMonth.SelectedIndex = 6
                    Case 11 : cboMonth.SelectedIndex = 7
                    Case 12 : cboMonth.SelectedIndex = 8
                    Case Else : cboMonth.SelectedIndex = 0
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns an upper-case three-letter month abbreviation into its calendar number, so "JAN" gives
    ''' 1 and "APR" gives 4. Any other text gives 0.
    ''' </summary>
    Private Function FindMonth(ByVal strMonth As String) As Integer

        Select Case strMonth

            Case "APR"
                Return 4
            Case "MAY"
                Return 5
            Case "JUN"
                Return 6
            Case "JUL"
                Return 7
            Case "AUG"
                Return 8
            Case "SEP"
                Return 9
            Case "OCT"
                Return 10
            Case "NOV"
                Return 11
            Case "DEC"
                Return 12
            Case "JAN"
                Return 1
            Case "FEB"
                Return 2
            Case "MAR"
                Return 3
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Works out the from/to dates of the selected month's period, writes them into the masked
    ''' boxes and reloads the grid. Any runtime error jumps to L1, which logs it and resumes at L0
    ''' to restore the cursor.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        On Error GoTo L1

        Dim sqlCmd As New SqlClient.SqlCommand, sqlReader As SqlClient.SqlDataReader
        Dim strMonthStartFrom As String, strMonthEndAT As String, bytMonthOf As Byte
        Dim strFromDate As String, strToDate As String
        Dim intSelectedMonth As Integer, intDay As Integer

        Me.Cursor = Cursors.WaitCursor

        If cboMonth.Text = vbNullString Or cboMonth.SelectedIndex = -1 Then Exit Sub
        ' The combo shows abbreviations, so the calendar month number is looked up from the text
        ' rather than from the list index.
        intSelectedMonth = FindMonth(UCase(cboMonth.Text))

        ' In the April-first list, indices 9 to 11 (JAN to MAR) fall in the second calendar year,
        ' which is taken from the right four characters of the year text. Earlier indices use the
        ' left four characters.
        If intMonthRange = 2 Then
            If cboMonth.SelectedIndex > 8 Then      ' Check for Next CY
                ' The whole calendar month. For example, JUN with a year text starting 2024 gives
                ' 01/06/2024 to 30/06/2024.
                If strMonthEnd = "Month End" Then   ' Month END
                    strFromDate = "01/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    intDay = DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), intSelectedMonth)
                    strToDate = intDay.ToString & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                Else
                    ' The period runs from the start day in the selected month to the end day in
                    ' the next month. For example, FEB with start 26, end 25 and second year 2025
                    ' gives 26/02/2025 to 25/03/2025.
                    If MonthStartStatuas = 1 Then
                        strFromDate = strMonthStart & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        strToDate = strMonthEnd & "/" & IIf(Len((intSelectedMonth + 1).ToString) = 1, "0" & (intSelectedMonth + 1).ToString, (intSelectedMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    Else
                        ' The period ends in the selected month and starts in the previous one.
                        ' January's previous month is December of the first year, so JAN with
                        ' start 26 and end 25 gives 26/12 of the left year to 25/01 of the right
                        ' year.
                        If intSelectedMonth = 1 Then
                            strFromDate = strMonthStart & "/12/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strFromDate = strMonthStart & "/" & IIf(Len((intSelectedMonth - 1).ToString) = 1, "0" & (intSelectedMonth - 1).ToString, (intSelectedMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                        strToDate = strMonthEnd & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    End If
                End If
            Else                                    ' Check for This Year
                If strMonthEnd = "Month End" Then   ' Month END
                    strFromDate = "01/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    intDay = DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), intSelectedMonth)
                    strToDate = intDay.ToString & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        strFromDate = strMonthStart & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        ' December's next month is January of the second calendar year, so the
                        ' right four characters are used here.
                        If intSelectedMonth = 12 Then
                            strToDate = strMonthEnd & "/01/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strToDate = strMonthEnd & "/" & IIf(Len((intSelectedMonth + 1).ToString) = 1, "0" & (intSelectedMonth + 1).ToString, (intSelectedMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        ' April is the first month of this list, so its previous month is March of
                        ' the same left-hand year.
                        If intSelectedMonth = 4 Then
                            strFromDate = strMonthStart & "/03/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strFromDate = strMonthStart & "/" & IIf(Len((intSelectedMonth - 1).ToString) = 1, "0" & (intSelectedMonth - 1).ToString, (intSelectedMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                        strToDate = strMonthEnd & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End If
                End If
            End If
        Else
            ' In the March-first list, only indices 10 and 11 (JAN and FEB) fall in the second
            ' calendar year.
            If cboMonth.SelectedIndex > 9 Then      ' Check for Next CY
                If strMonthEnd = "Month End" Then   ' Month END
                    strFromDate = "01/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    intDay = DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), intSelectedMonth)
                    strToDate = intDay.ToString & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        strFromDate = strMonthStart & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        ' February's next month is March, which still lies in the second calendar
                        ' year.
                        If intSelectedMonth = 2 Then
                            strToDate = strMonthEnd & "/03/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strToDate = strMonthEnd & "/" & IIf(Len((intSelectedMonth + 1).ToString) = 1, "0" & (intSelectedMonth + 1).ToString, (intSelectedMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                    Else
                        ' January's period starts in December of the first calendar year.
                        If intSelectedMonth = 1 Then
                            strFromDate = strMonthStart & "/12/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strFromDate = strMonthStart & "/" & IIf(Len((intSelectedMonth - 1).ToString) = 1, "0" & (intSelectedMonth - 1).ToString, (intSelectedMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        End If
                        strToDate = strMonthEnd & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    End If
                End If
            Else                                    ' Check for This Year
                If strMonthEnd = "Month End" Then   ' Month END
                    strFromDate = "01/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    intDay = DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), intSelectedMonth)
                    strToDate = intDay.ToString & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                Else
                    If MonthStartStatuas = 1 Then
                        strFromDate = strMonthStart & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        If intSelectedMonth = 12 Then
                            strToDate = strMonthEnd & "/01/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strToDate = strMonthEnd & "/" & IIf(Len((intSelectedMonth + 1).ToString) = 1, "0" & (intSelectedMonth + 1).ToString, (intSelectedMonth + 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        ' March is index 0 here, so its period starts in February of the left-hand
                        ' year.
                        If intSelectedMonth = 3 Then
                            strFromDate = strMonthStart & "/02/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Else
                            strFromDate = strMonthStart & "/" & IIf(Len((intSelectedMonth - 1).ToString) = 1, "0" & (intSelectedMonth - 1).ToString, (intSelectedMonth - 1).ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                        strToDate = strMonthEnd & "/" & IIf(Len(intSelectedMonth.ToString) = 1, "0" & intSelectedMonth.ToString, intSelectedMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End If
                End If
            End If
        End If
        StrSql = ""
        StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " " &
                 "And FinancialYear =(Select Max(FinancialYear) From  [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear <= @FinancialYear)"

        Dim sqlCmdNew As New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdNew.Parameters.AddWithValue("@FinancialYear", strFY.Substring(0, 4))
        sqlReader = sqlCmdNew.ExecuteReader
        If sqlReader.Read = True Then
            strMonthStartFrom = IIf(IsDBNull(sqlReader("MonthStartFrom")) = True, "01", sqlReader("MonthStartFrom"))
            If cboMonth.SelectedIndex = 1 Then
                strMonthEndAT = IIf(IsDBNull(sqlReader("MonthEndAT")) = True, CStr(DateTime.DaysInMonth(CInt(Val(strFY.Substring(5, 4))), cboMonth.SelectedIndex + 1)), sqlReader("MonthEndAT"))
            Else
                strMonthEndAT = IIf(IsDBNull(sqlReader("MonthEndAT")) = True, CStr(DateTime.DaysInMonth(CInt(Val(strFY.Substring(0, 4))), cboMonth.SelectedIndex + 1)), sqlReader("MonthEndAT"))
            End If
            bytMonthOf = IIf(IsDBNull(sqlReader("MonthOf")) = True, 1, sqlReader("MonthOf"))
        Else
            strMonthStartFrom = "01"
            strMonthEndAT = "Month End"
            bytMonthOf = 1
        End If

        If strMonthEndAT = "Month End" Then
            If cboMonth.SelectedIndex = 1 Then
                strMonthEndAT = CStr(DateTime.DaysInMonth(CInt(Val(strFY.Substring(5, 4))), cboMonth.SelectedIndex + 1))
            Else
                strMonthEndAT = CStr(DateTime.DaysInMonth(CInt(Val(strFY.Substring(0, 4))), cboMonth.SelectedIndex + 1))
            End If
        End If
        ' The reader is closed before LoadEmployeeList runs another query on the same shared
        ' connection.
        sqlReader.Close()
        Select Case cboMonth.SelectedIndex
            Case 0
                If bytMonthOf = 0 Then
                    strMonthStartFrom = strMonthStartFrom & "/12/" & strFY.Substring(0, 4)
                    strMonthEndAT = strMonthEndAT & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                Else
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                    strMonthEndAT = strMonthEndAT & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                End If
            Case 1, 2
                If bytMonthOf = 0 Then
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex & "/" & strFY.Substring(5, 4)
                    strMonthEndAT = strMonthEndAT & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                Else
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                    strMonthEndAT = strMonthEndAT & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(5, 4)
                End If
            Case 3
                If bytMonthOf = 0 Then
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex & "/" & Val(strFY.Substring(0, 4))
                    strMonthEndAT = strMonthEndAT & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                Else
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                    strMonthEndAT = strMonthEndAT & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                End If
            Case Else
                If bytMonthOf = 0 Then
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex & "/" & strFY.Substring(0, 4)
                    strMonthEndAT = strMonthEndAT & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                Else
                    strMonthStartFrom = strMonthStartFrom & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                    strMonthEndAT = strMonthEndAT & "/" & cboMonth.SelectedIndex + 1 & "/" & strFY.Substring(0, 4)
                End If
        End Select

        ' Set End Date and Start Date Date
        If IsDate(strFromDate) Then
            mskDateFrom.Text = CDate(strFromDate).ToString("dd/MM/yyyy")
        End If
        If IsDate(strToDate) Then
            mskDateTo.Text = CDate(strToDate).ToString("dd/MM/yyyy")
        End If
        ' LoadEmployeeList reads the masked box texts just set above as its date range.
        If cboMonth.SelectedIndex = -1 Then Exit Sub

        ' FIll employee list
        Call LoadEmployeeList()
' Both the normal path and the error path end here, so the wait cursor is reset either way.
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        Call LogError(Err.Description, "frmAttendanceRegister - cboMonth_SelectedIndexChanged", True)
        ' The label in the log names the attendance register form, not this one.
        Resume L0
    End Sub

    ''' <summary>
    ''' Builds the query for whichever mode box is checked, adds a clause for each filter combo not
    ''' set to "ALL", and writes one name and one date per result row into the grid.
    ''' </summary>
    Private Sub LoadEmployeeList()
        ' Any error stops the load and is logged.
        On Error GoTo L1
        Dim adEmpList As New SqlClient.SqlDataAdapter
        Dim DsEmpList As New DataSet
        Dim drEmpList As DataRow = Nothing


        ' The grid shrinks back to 20 rows and its text is cleared, so nothing from a previous,
        ' longer result remains.
        sprEmployeeList_Sheet1.RowCount = 20
        sprEmployeeList_Sheet1.ClearRange(0, 0, sprEmployeeList_Sheet1.RowCount, sprEmployeeList_Sheet1.ColumnCount, True)
        StrSql = ""
        If chkDOB.Checked = True Then
            ' Birthdays match on month only, ignoring year. The dd/mm/yyyy text (style 103) is
            ' converted, its month name is cut to three upper-case letters and compared with
            ' @Month, for example "JUN". Blank and "  /  /" placeholders are excluded.
            StrSql = "select IsNull(FirstName,'') + ' ' + IsNull(MiddleName,'')+ ' ' + IsNull(LastName,'') as FullName,DOB from EmployeeInfo  where DeductorId = '" & intDeductorId.ToString & "' And UPPER(Convert(char(3),datename(month,Convert(Datetime,DOB,103)),100)) = @Month And DOB is Not Null And DOB <> '  /  /' And DOB <> ''"
        ElseIf chkDOJ.Checked = True Then
            ' Joining dates are kept when they fall within the masked from/to range, inclusive at
            ' both ends, with every value read as dd/mm/yyyy.
            StrSql = "select IsNull(FirstName,'') + ' ' + IsNull(MiddleName,'')+ ' ' + IsNull(LastName,'') as FullName,JoinDate from EmployeeInfo  where DeductorId = '" & intDeductorId.ToString & "' And (Convert(DateTime,JoinDate,103) >= Convert(DateTime,@DateFrom,103) And Convert(DateTime,JoinDate,103) <= Convert(DateTime,@DateTo,103)) And JoinDate is Not Null And JoinDate <> '  /  /' And JoinDate <> ''"
        ElseIf chkDOL.Checked = True Then
            ' Leaving dates use the same inclusive from/to range as joining dates.
            StrSql = "select IsNull(FirstName,'') + ' ' + IsNull(MiddleName,'')+ ' ' + IsNull(LastName,'') as FullName,LeavingDate from EmployeeInfo  where DeductorId = '" & intDeductorId.ToString & "' And (Convert(DateTime,LeavingDate,103) >= Convert(DateTime,@DateFrom,103) And Convert(DateTime,LeavingDate,103) <= Convert(DateTime,@DateTo,103)) And LeavingDate is Not Null And LeavingDate <> '  /  /' And LeavingDate <> ''"
        End If
        ' Each filter is added only when its combo shows neither "ALL" nor empty text. Every
        ' clause starts on a new line of the query text.
        If cboBranch.Text <> "ALL" And cboBranch.Text <> "" Then StrSql = StrSql & vbCrLf & "And Branch = @Branch"
        If cboWorkingAT.Text <> "ALL" And cboWorkingAT.Text <> "" Then StrSql = StrSql & vbCrLf & "And WorkingAT = @WorkingAT"
        If cboDepartment.Text <> "ALL" And cboDepartment.Text <> "" Then StrSql = StrSql & vbCrLf & "And Department = @Department"
        If cboClass.Text <> "ALL" And cboClass.Text <> "" Then StrSql = StrSql & vbCrLf & "And Class = @Class"
        ' StrSql is still empty when no mode box is checked, in which case the grid stays cleared
        ' and nothing is queried.
        If StrSql = "" Then Exit Sub
        StrSql = StrSql & " order by FullName"

        adEmpList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        ' All seven parameters are supplied every time, and those the chosen query text does not
        ' mention are simply not referenced.
        adEmpList.SelectCommand.Parameters.AddWithValue("@Month", cboMonth.Text.Trim)
        adEmpList.SelectCommand.Parameters.AddWithValue("@DateFrom", mskDateFrom.Text)
        adEmpList.SelectCommand.Parameters.AddWithValue("@DateTo", mskDateTo.Text)
        adEmpList.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
        adEmpList.SelectCommand.Parameters.AddWithValue("@WorkingAT", cboWorkingAT.Text)
        adEmpList.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
        adEmpList.SelectCommand.Parameters.AddWithValue("@Class", cboClass.Text)
        DsEmpList.Clear()
        adEmpList.Fill(DsEmpList, "Emplist")

        For intRow As Integer = 0 To DsEmpList.Tables(0).Rows.Count - 1
            ' A row is added whenever the loop reaches the last grid row, so one empty row always
            ' stays below the data. For example, 25 results leave 26 rows.
            If intRow >= sprEmployeeList_Sheet1.RowCount - 1 Then
                sprEmployeeList_Sheet1.RowCount = sprEmployeeList_Sheet1.RowCount + 1
            End If
            drEmpList = DsEmpList.Tables(0).Rows(intRow)
            ' The name always goes in column 0. The date goes in column 1, 2 or 3 by mode,
            ' matching the column the check handlers make visible.
            If chkDOB.Checked = True Then
                sprEmployeeList_Sheet1.Cells(intRow, 0).Text = drEmpList.Item("FullName")
                sprEmployeeList_Sheet1.Cells(intRow, 1).Text = drEmpList.Item("DOB")
            ElseIf chkDOJ.Checked = True Then
                sprEmployeeList_Sheet1.Cells(intRow, 0).Text = drEmpList.Item("FullName")
                sprEmployeeList_Sheet1.Cells(intRow, 2).Text = drEmpList.Item("JoinDate")
            ElseIf chkDOL.Checked = True Then
                sprEmployeeList_Sheet1.Cells(intRow, 0).Text = drEmpList.Item("FullName")
                sprEmployeeList_Sheet1.Cells(intRow, 3).Text = drEmpList.Item("LeavingDate")
            End If
        Next
        ' Leaves before the error label so a successful load is not logged.
        Exit Sub
L1:
        Call LogError(Err.Description, "LoadEmployeeList", True)
    End Sub

    ''' <summary>
    ''' The three mode boxes behave like radio buttons. Unchecking the other two fires their
    ''' handlers, which do nothing when unchecked, so the list loads only once.
    ''' </summary>
    Private Sub chkDOB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDOB.CheckedChanged
        If chkDOB.Checked = True Then
            chkDOJ.Checked = False
            chkDOL.Checked = False
            sprEmployeeList_Sheet1.Columns(1).Visible = True
            sprEmployeeList_Sheet1.Columns(2).Visible = False
            sprEmployeeList_Sheet1.Columns(3).Visible = False
            LoadEmployeeList()
        End If
    End Sub

    ''' <summary>
    ''' Joining-date mode shows column 2 and reloads the list for the current from/to range.
    ''' </summary>
    Private Sub chkDOJ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDOJ.CheckedChanged
        If chkDOJ.Checked = True Then
            chkDOB.Checked = False
            chkDOL.Checked = False
            sprEmployeeList_Sheet1.Columns(1).Visible = False
            sprEmployeeList_Sheet1.Columns(2).Visible = True
            sprEmployeeList_Sheet1.Columns(3).Visible = False
            LoadEmployeeList()
        End If
    End Sub

    ''' <summary>
    ''' Leaving-date mode shows column 3 and reloads the list for the current from/to range.
    ''' </summary>
    Private Sub chkDOL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDOL.CheckedChanged
        If chkDOL.Checked = True Then
            chkDOB.Checked = False
            chkDOJ.Checked = False
            sprEmployeeList_Sheet1.Columns(1).Visible = False
            sprEmployeeList_Sheet1.Columns(2).Visible = False
            sprEmployeeList_Sheet1.Columns(3).Visible = True
            LoadEmployeeList()
        End If
    End Sub

    ''' <summary>
    ''' Hands the grid as displayed to the shared export helper.
    ''' </summary>
    Private Sub ExporttoExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExporttoExcelToolStripMenuItem.Click
        ExportoExcel(sprEmployeeList)
    End Sub

    ''' <summary>
    ''' Prints the grid with a header carrying the organisation name, the selected month and year,
    ''' and the department.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim Header As String = String.Empty
        Dim Header1 As String = String.Empty
        Dim Footer As String = String.Empty
        Dim Footer1 As String
        Dim HeaderName As String = String.Empty
        Dim Strnamefrmorgindex As String = String.Empty

        ' The middle name is only added when the first name is present, and the last name only
        ' when the middle name is present. An empty text box compares equal to Nothing and is
        ' skipped.
        If frmOrganisationIndex.txtFirstName.Text <> Nothing Then
            Strnamefrmorgindex = frmOrganisationIndex.txtFirstName.Text
            If frmOrganisationIndex.txtMiddleName.Text <> Nothing Then
                Strnamefrmorgindex = Strnamefrmorgindex & " " & frmOrganisationIndex.txtMiddleName.Text

                If frmOrganisationIndex.txtLastName.Text <> Nothing Then
                    Strnamefrmorgindex = Strnamefrmorgindex & " " & frmOrganisationIndex.txtLastName.Text
                End If
            End If
        End If

        ' Printing happens only when the grid has focus. Any other active control makes the menu
        ' item do nothing.
        Dim strCntrlname As String = Me.ActiveControl.Name
        Select Case strCntrlname
            Case "sprEmployeeList"
                ' FarPoint print codes: /c centres, /fz sets font size, /fb1 turns bold on, and /n
                ' starts a new line. The year shown is the calendar year of the selected month
                ' within this form's year combo.
                Header1 = "/c/fz""10""/fb1 " & Strnamefrmorgindex & "/n/c/fz""10""/fb1 EMPLOYEE LIST FOR THE MONTH OF  " & cboMonth.Text & "-" & IIf((intMonthRange = 2 And cboMonth.SelectedIndex > 8) Or (intMonthRange <> 2 And cboMonth.SelectedIndex > 9), Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) & "/n  " & "/n " & "/n/fz""9""/fb1DEPARTMENT: " & UCase(cboDepartment.Text) & "/n"

                ' The header is passed to the shared print helper along with the grid.
                PrintSpreadSheet(sprEmployeeList, Header1, Footer1)


            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Closes this form, which is an MDI child.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A filter change reloads the list only once a month exists. Binding the combos in
    ''' LoadBranchCombo fires this event before any month or dates have been set.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        If cboMonth.SelectedIndex <> -1 Then
            Call LoadEmployeeList()
        End If
    End Sub

    ''' <summary>
    ''' Reloads with the new class filter, using the dates already in the masked boxes.
    ''' </summary>
    Private Sub cboClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboClass.SelectedIndexChanged
        If cboMonth.SelectedIndex <> -1 Then
            Call LoadEmployeeList()
        End If
    End Sub

    ''' <summary>
    ''' Reloads with the new department filter, which the printed header also shows.
    ''' </summary>
    Private Sub cboDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        If cboMonth.SelectedIndex <> -1 Then
            Call LoadEmployeeList()
        End If
    End Sub

    ''' <summary>
    ''' Reloads with the new work-location filter, under the same month guard as the other combos.
    ''' </summary>
    Private Sub cboWorkingAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWorkingAT.SelectedIndexChanged
        If cboMonth.SelectedIndex <> -1 Then
            Call LoadEmployeeList()
        End If
    End Sub

End Class
