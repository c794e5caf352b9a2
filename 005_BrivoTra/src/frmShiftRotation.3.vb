Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmShiftRotation
    Inherits System.Windows.Forms.Form

    ''' <summary>The shifts of every branch ([ShiftMaster]) the rotation grids pick from: ShiftName, BranchName, ShiftCode, ShiftID.</summary>
    Private dtShiftList As DataTable
    ''' <summary>The organisation's rotation patterns ([RotationMaster]).</summary>
    Private dtRotationList As DataTable
    ''' <summary>The pattern Modify Pattern put into each grid; 0 while a new pattern is entered.</summary>
    Private lnFixedRotationID, lnDatewiseRotationID As Long

#Region "Load, lists and filters"
    ''' <summary>
    ''' Order matters: dtShiftList and dtRotationList must be filled before the grid cell types and
    ''' LoadEmployeeShiftAssignment read them. blnFormLoadInProgress stays True while the filter
    ''' combos are bound, because setting a ComboBox DataSource raises SelectedIndexChanged, which
    ''' would otherwise reload the employee grid once per combo.
    ''' </summary>
    Private Sub frmShiftRotation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            ' While this flag is set the filter combos do not reload the employees.
            blnFormLoadInProgress = True
            If blnApplyColorTheme = True Then
                Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                For Each btn As Button In New Button() {btnSaveFixedRotation, btnModifyFixedRotation, btnSavedateWiseShiftRotation, btnModifyDatewisePattern, btnAssignRotationPatternToGroup, btnAssignShift}
                    btn.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                Next
            End If
            ' Also overwrites the shared strDeductorName with the organisation screen's three name
            ' boxes joined by single spaces; a blank middle name leaves two spaces.
            strDeductorName = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            lblCompanyName.Text = strDeductorName

            ' A pattern is one [RotationMaster] row and its shifts in [RotationDetails], numbered by
            ' SrNo from 1. An employee's rotation is a dated [EmployeeShiftDetails] row whose
            ' CurrentShift is the SrNo of the shift the rotation starts with on RDate.
            InsertRotation = "Insert Into [RotationMaster] (DeductorAssesseeNo,RotationID,PatternName,RotationType,RotationPeriod,NoOfShift) Values (@DeductorAssesseeNo,@RotationID,@PatternName,@RotationType,@RotationPeriod,@NoOfShift)"
            ' The update leaves RotationType as saved, so a pattern keeps its kind once created.
            UpdateRotation = "Update [RotationMaster] Set PatternName=@PatternName,RotationPeriod=@RotationPeriod,NoOfShift=@NoOfShift Where DeductorAssesseeNo=@DeductorAssesseeNo And RotationID=@RotationID"
            ' UpdateRotationDetails deletes all shifts of a pattern; SaveRotationPattern runs it
            ' just before inserting the shifts again.
            UpdateRotationDetails = "Delete From [RotationDetails] Where DeductorAssesseeNo=@DeductorAssesseeNo And RotationID=@RotationID"
            ' Fixed pattern shifts carry no dates; InsertDatewiseRotation adds FomDate and ToDate
            ' to the same table.
            InserRotationDetails = "Insert Into [RotationDetails] (DeductorAssesseeNo,RotationID,FY,Branch,ShiftID,SrNo) Values (@DeductorAssesseeNo,@RotationID,@FY,@Branch,@ShiftID,@SrNo)"
            InsertDatewiseRotation = "Insert Into [RotationDetails] (DeductorAssesseeNo,RotationID,FY,Branch,ShiftID,FomDate,ToDate,SrNo) Values (@DeductorAssesseeNo,@RotationID,@FY,@Branch,@ShiftID,@FomDate,@ToDate,@SrNo)"
            ' InsertShift and UpdateShift key an employee's rotation by organisation, employee and
            ' RDate, so there is at most one row per employee per date; SaveEmployeeShift chooses
            ' between them.
            InsertShift = "Insert Into [EmployeeShiftDetails] (DeductorAssesseeNo,EmployeeID,FY,RotationID,RDate,CurrentShift,ShiftCode,ShiftID) Values (@DeductorAssesseeNo,@EmployeeID,@FY,@RotationID,@RDate,@CurrentShift,@ShiftCode,@ShiftID)"
            UpdateShift = "Update [EmployeeShiftDetails] Set FY=@FY,RotationID=@RotationID,CurrentShift=@CurrentShift,ShiftCode=@ShiftCode,ShiftID=@ShiftID Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And RDate=@RDate"

            ' Shifts whose code is null or blank are left out (SQL Server ignores trailing spaces,
            ' so ' ' also matches an empty code). The column order is relied on: the sub-editor
            ' handlers read name, branch, code and ID by position 0 to 3.
            StrSql = "Select ShiftName,BranchName,ShiftCode,ShiftID From [ShiftMaster] Where DeductorAssesseeNo=@DeductorAssesseeNo And ShiftCode Is Not Null And ShiftCode <> ' ' Order By BranchName,ShiftID"
            dtShiftList = FillTable(StrSql)
            ' The shift name is picked from the list of all shifts; the pick fills branch and code.
            Dim cboShiftType As New MultiColumnComboBoxCellType
            cboShiftType.DataSourceList = dtShiftList
            cboShiftType.ColumnEdit = 0
            cboShiftType.ListWidth = 400
            For Each shtGrid As FarPoint.Win.Spread.SheetView In New FarPoint.Win.Spread.SheetView() {sprShiftRotation_Sheet1, sprDatewiseRotationDetails_Sheet1}
                ' The branch column is locked: RotationGrid_SubEditorClosed fills it from the pick
                ' in column 1, so branch and code always belong to a listed shift.
                shtGrid.Columns(0).Locked = True
                shtGrid.Columns(1).CellType = cboShiftType
            Next
            ' Employee code and name come from the database and are not edited.
            sprAssignShift_Sheet1.Columns(0).Locked = True
            sprAssignShift_Sheet1.Columns(1).Locked = True
            ' Pattern names are typed for a new pattern or picked to modify one.
            cboRotationPattern1.DropDownStyle = ComboBoxStyle.DropDown
            cboDatewiseRotationPattern1.DropDownStyle = ComboBoxStyle.DropDown
            ' The period starts at index 0, the first period SaveRotationPattern stores.
            cboRotationPeriod.SelectedIndex = 0
            LoadRotationPatternList()

            ' Branch and working-at come from EmployeeInfo by DeductorId; departments, classes and
            ' designations come from their lookup tables by DeductorAssesseeNo. Each combo gets
            ' ALL at index 0, which LoadEmployeeShiftAssignment treats as no filter.
            BindFilter(cboBranch, "Select Distinct Branch From [EmployeeInfo] Where DeductorId=@DeductorId And Branch Is Not Null And Branch <> '' Order By Branch")
            BindFilter(cboDepartment, "Select Distinct Departmentname From [Employee Department Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And Departmentname Is Not Null And Departmentname <> '' Order By Departmentname")
            BindFilter(cboClass, "Select Distinct ClassName From [Employee Class Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And ClassName Is Not Null And ClassName <> '' Order By ClassName")
            BindFilter(cboDesignation, "Select Distinct Designation From [Employee Designation Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And Designation Is Not Null And Designation <> '' Order By Designation")
            BindFilter(cboWorkingAT, "Select Distinct WorkingAT From [EmployeeInfo] Where DeductorId=@DeductorId And WorkingAT Is Not Null And WorkingAT <> '' Order By WorkingAT")
            ' Two columns, name and EmployeeID; the filter reads column 1 of the picked row.
            ' IsNull keeps a missing middle or last name from turning the whole name NULL.
            BindFilter(cboEmpList, "Select (FirstName+' '+IsNull(MiddleName,'')+' '+IsNull(LastName,'')) As EmpName,EmployeeID From [EmployeeInfo] Where DeductorId=@DeductorId Order By FirstName,MiddleName,LastName")

            ' btnAssignShift is made visible here only for users who are not read-only non-admins.
            If blnReadOnly = True And blnAdminLevel = False Then
                lblCompanyName.Text = lblCompanyName.Text & " (Read Only)"
            Else
                btnAssignShift.Visible = True
            End If
            ' Cleared before the grid load because LoadEmployeeShiftAssignment returns at once
            ' while it is set; Finally clears it again when an exception skipped this line.
            blnFormLoadInProgress = False
            LoadEmployeeShiftAssignment()
        Catch ex As Exception
            LogError(ex.Message, "frmShiftRotation_Load", True)
        Finally
            StrSql = Nothing
            blnFormLoadInProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>Runs a query whose @DeductorId and @DeductorAssesseeNo are the organisation's (and @RotationID the one given).</summary>
    Private Function FillTable(ByVal strQuery As String, Optional ByVal lnRotationID As Long = 0) As DataTable
        ' All three parameters are added whatever the query uses, since unused parameters are
        ' accepted. lnRotationID defaults to 0 for queries without @RotationID.
        Dim dtList As New DataTable
        Dim adList As New SqlDataAdapter(strQuery, cnTpForms)
        adList.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        adList.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adList.SelectCommand.Parameters.AddWithValue("@RotationID", lnRotationID)
        CheckDatabaseConnection()
        adList.Fill(dtList)
        Return dtList
    End Function

    ''' <summary>Fills a filter combo from the query, with ALL first.</summary>
    Private Sub BindFilter(ByVal cboFilter As ComboBox, ByVal strQuery As String)
        ' The ALL row fills only column 0, so in the employee combo its EmployeeID is null.
        Dim dtList As DataTable = FillTable(strQuery)
        Dim drAll As DataRow = dtList.NewRow
        drAll(0) = "ALL"
        dtList.Rows.InsertAt(drAll, 0)
        ' DataSource is detached before Items.Clear because a ComboBox refuses to change Items
        ' while a DataSource is set.
        cboFilter.DataSource = Nothing
        cboFilter.Items.Clear()
        cboFilter.DataSource = dtList
        cboFilter.DisplayMember = dtList.Columns(0).ColumnName
    End Sub

    ''' <summary>
    ''' Reads the patterns into the pattern combos (fixed and datewise apart) and the pattern column of
    ''' the assignment grid; what the combos show stays.
    ''' </summary>
    Private Sub LoadRotationPatternList()
        ' The three combo texts are saved before Items.Clear and restored afterwards, so a typed
        ' new name or a picked pattern survives a reload. The list combo is restored by exact
        ' name; a name no longer present gives index -1.
        Dim strFixed As String = cboRotationPattern1.Text
        Dim strDatewise As String = cboDatewiseRotationPattern1.Text
        Dim strSelected As String = cboRotationPatternList.Text
        Dim lstPatterns As New List(Of String)
        dtRotationList = FillTable("Select RotationID,PatternName,RotationType,RotationPeriod,NoOfShift From [RotationMaster] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By PatternName")
        cboRotationPattern1.Items.Clear()
        cboDatewiseRotationPattern1.Items.Clear()
        cboRotationPatternList.Items.Clear()
        For Each drPattern As DataRow In dtRotationList.Rows
            ' Only the datewise type goes to the datewise combo; every other RotationType value
            ' goes to the fixed one. The list combo and the grid get every pattern.
            If Val(drPattern("RotationType").ToString) = ShiftRotationPattern.Shift_Datewise_Rotation Then
                cboDatewiseRotationPattern1.Items.Add(drPattern("PatternName").ToString)
            Else
                cboRotationPattern1.Items.Add(drPattern("PatternName").ToString)
            End If
            cboRotationPatternList.Items.Add(drPattern("PatternName").ToString)
            lstPatterns.Add(drPattern("PatternName").ToString)
        Next
        cboRotationPattern1.Text = strFixed
        cboDatewiseRotationPattern1.Text = strDatewise
        cboRotationPatternList.SelectedIndex = cboRotationPatternList.FindStringExact(strSelected)
        ' The pattern column of the assignment grid is rebuilt with every pattern name on each
        ' reload, so newly saved patterns can be picked in rows.
        Dim cboPatternType As New ComboBoxCellType
        cboPatternType.Items = lstPatterns.ToArray
        cboPatternType.ListWidth = 200
        sprAssignShift_Sheet1.Columns(3).CellType = cboPatternType
    End Sub

    ''' <summary>The pattern row of a name (case ignored), or Nothing.</summary>
    Private Function FindRotation(ByVal strPatternName As String) As DataRow
        ' Linear search on trimmed, upper-cased names; the first match wins, so "Night" and
        ' "night" resolve to one row. SaveRotationPattern relies on this to refuse duplicate
        ' names.
        For Each drPattern As DataRow In dtRotationList.Rows
            If UCase(Trim(drPattern("PatternName").ToString)) = UCase(Trim(strPatternName)) Then Return drPattern
        Next
        Return Nothing
    End Function

    ''' <summary>A pattern's shifts in SrNo order, with the code and name of each from [ShiftMaster].</summary>
    Private Function GetRotationShifts(ByVal lnRotationID As Long) As DataTable
        ' The Left Join keeps a shift whose [ShiftMaster] row is gone, with null code and name;
        ' shifts are matched on organisation, branch name and ShiftID.
        Return FillTable("Select D.SrNo,D.Branch,D.ShiftID,D.FomDate,D.ToDate,S.ShiftCode,S.ShiftName From [RotationDetails] D Left Join [ShiftMaster] S On S.DeductorAssesseeNo=D.DeductorAssesseeNo And S.BranchName=D.Branch And S.ShiftID=D.ShiftID " & _
                         "Where D.DeductorAssesseeNo=@DeductorAssesseeNo And D.RotationID=@RotationID Order By D.SrNo", lnRotationID)
    End Function

    ''' <summary>The start shifts of a pattern as the assignment grid offers them: "SrNo-Code".</summary>
    Private Function StartShiftCellType(ByVal dtShifts As DataTable) As ComboBoxCellType
        ' Entries look like "2-B" for SrNo 2 with code B. The SrNo is read back with Val, which
        ' stops at "-": Val("2-B") is 2. A null code gives "2-".
        Dim lstShifts As New List(Of String)
        For Each drShift As DataRow In dtShifts.Rows
            lstShifts.Add(drShift("SrNo").ToString & "-" & drShift("ShiftCode").ToString)
        Next
        Dim cboStart As New ComboBoxCellType
        cboStart.Items = lstShifts.ToArray
        cboStart.ListWidth = 120
        Return cboStart
    End Function

    ''' <summary>
    ''' Lists the employees the filters select, each with the rotation in force from the latest
    ''' [EmployeeShiftDetails] date: w.e.f date, pattern and start shift.
    ''' </summary>
    Private Sub LoadEmployeeShiftAssignment()
        ' Nothing is loaded while the form is loading; the Load handler calls this once itself at
        ' the end.
        If blnFormLoadInProgress = True Then Exit Sub
        Try
            Dim cmdEmployees As New SqlCommand
            ' Each filter other than ALL (index > 0) appends its condition and parameter. Branch
            ' is compared upper-cased on both sides so case differences still match; the other
            ' filters compare the text as shown.
            StrSql = "Select EmployeeID,EmpID,(FirstName+' '+IsNull(MiddleName,'')+' '+IsNull(LastName,'')) As EmpName From [EmployeeInfo] Where DeductorId=@DeductorId"
            If cboBranch.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(Branch)=@Branch" : cmdEmployees.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            If cboDepartment.SelectedIndex > 0 Then StrSql = StrSql & " And Department=@Department" : cmdEmployees.Parameters.AddWithValue("@Department", cboDepartment.Text)
            If cboClass.SelectedIndex > 0 Then StrSql = StrSql & " And Class=@Class" : cmdEmployees.Parameters.AddWithValue("@Class", cboClass.Text)
            If cboDesignation.SelectedIndex > 0 Then StrSql = StrSql & " And Designation=@Designation" : cmdEmployees.Parameters.AddWithValue("@Designation", cboDesignation.Text)
            If cboWorkingAT.SelectedIndex > 0 Then StrSql = StrSql & " And WorkingAT=@WorkingAT" : cmdEmployees.Parameters.AddWithValue("@WorkingAT", cboWorkingAT.Text)
            ' The EmployeeID is column 1 of the picked data row, not the displayed name.
            If cboEmpList.SelectedIndex > 0 Then StrSql = StrSql & " And EmployeeID=@EmployeeID" : cmdEmployees.Parameters.AddWithValue("@EmployeeID", cboEmpList.Items(cboEmpList.SelectedIndex)(1))
            cmdEmployees.CommandText = StrSql & " Order By FirstName,MiddleName,LastName"
            cmdEmployees.Connection = cnTpForms
            cmdEmployees.Parameters.AddWithValue("@DeductorId", intDeductorId)
            Dim dtEmployees As New DataTable
            CheckDatabaseConnection()
            Dim adEmployees As New SqlDataAdapter(cmdEmployees)
            adEmployees.Fill(dtEmployees)
            ' Every rotation row of the organisation is read once and filtered per employee in
            ' memory; rows without RDate are ignored.
            Dim dtAssigned As DataTable = FillTable("Select EmployeeID,RotationID,RDate,CurrentShift From [EmployeeShiftDetails] Where DeductorAssesseeNo=@DeductorAssesseeNo And RDate Is Not Null")
            ' Caches each pattern's shifts so a pattern shared by many employees is read only once
            ' per load.
            Dim dicShifts As New Dictionary(Of Long, DataTable)

            With sprAssignShift_Sheet1
                ' RowCount 0 first drops the old rows, including the per-cell start shift lists
                ' set in column 4.
                .RowCount = 0
                .RowCount = dtEmployees.Rows.Count
                For intRow As Integer = 0 To dtEmployees.Rows.Count - 1
                    .Cells(intRow, 0).Text = dtEmployees.Rows(intRow)("EmpID").ToString
                    .Cells(intRow, 1).Text = Trim(dtEmployees.Rows(intRow)("EmpName").ToString)
                    ' Column 5 holds EmployeeID, the key both assign buttons read; column 0 shows
                    ' EmpID.
                    .Cells(intRow, 5).Text = dtEmployees.Rows(intRow)("EmployeeID").ToString
                    ' Newest RDate first, so element 0 is the latest rotation, even one dated
                    ' after today. Example: rows dated in April and July show the July one.
                    Dim arrAssigned() As DataRow = dtAssigned.Select("EmployeeID=" & Val(.Cells(intRow, 5).Text).ToString, "RDate DESC")
                    If arrAssigned.Length = 0 Then Continue For
                    Dim lnRotationID As Long = Val(arrAssigned(0)("RotationID").ToString)
                    Dim arrPattern() As DataRow = dtRotationList.Select("RotationID=" & lnRotationID.ToString)
                    ' An employee with no rotation row, or whose pattern is no longer in
                    ' [RotationMaster], keeps blank pattern cells.
                    If arrPattern.Length = 0 Then Continue For
                    If Not dicShifts.ContainsKey(lnRotationID) Then dicShifts(lnRotationID) = GetRotationShifts(lnRotationID)
                    .Cells(intRow, 2).Value = CDate(arrAssigned(0)("RDate"))
                    .Cells(intRow, 3).Text = arrPattern(0)("PatternName").ToString
                    .Cells(intRow, 4).CellType = StartShiftCellType(dicShifts(lnRotationID))
                    ' When the pattern no longer has the saved CurrentShift SrNo, the start cell
                    ' stays empty even though its list is offered.
                    Dim arrStart() As DataRow = dicShifts(lnRotationID).Select("SrNo=" & Val(arrAssigned(0)("CurrentShift").ToString).ToString)
                    If arrStart.Length > 0 Then .Cells(intRow, 4).Text = arrStart(0)("SrNo").ToString & "-" & arrStart(0)("ShiftCode").ToString
                Next
            End With
            ' The grid has just been read from the database, so it holds no unsaved changes.
            blnAssignShiftChanged = False
        Catch ex As Exception
            LogError(ex.Message, "frmShiftRotation - LoadEmployeeShiftAssignment", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Each filter change reloads the grid; during Load the flag suppresses these calls.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        LoadEmployeeShiftAssignment()
    End Sub

    Private Sub cboDepartment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        LoadEmployeeShiftAssignment()
    End Sub

    Private Sub cboClass_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboClass.SelectedIndexChanged
        LoadEmployeeShiftAssignment()
    End Sub

    Private Sub cboDesignation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDesignation.SelectedIndexChanged
        LoadEmployeeShiftAssignment()
    End Sub

    Private Sub cboWorkingAT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWorkingAT.SelectedIndexChanged
        LoadEmployeeShiftAssignment()
    End Sub

    Private Sub cboEmpList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmpList.SelectedIndexChanged
        LoadEmployeeShiftAssignment()
    End Sub

    ''' <summary>Patterns saved on the left since the list was filled are offered too.</summary>
    Private Sub cboRotationPatternList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRotationPatternList.GotFocus
        ' Reloads on every focus, and the picked pattern is restored by name.
        Try
            LoadRotationPatternList()
        Catch ex As Exception
            LogError(ex.Message, "frmShiftRotation - cboRotationPatternList_GotFocus", True)
        End Try
    End Sub

    ''' <summary>The start shift list holds the picked pattern's shifts, the first selected.</summary>
    Private Sub cboRotationPatternList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRotationPatternList.SelectedIndexChanged
        Try
            ' Cleared first, so an unknown pattern leaves the list empty. Entries read "SrNo-Code
            ' | Name | Branch"; the group assignment takes the SrNo from the front with Val.
            cboRotationPatternStartShiftList.Items.Clear()
            Dim drPattern As DataRow = FindRotation(cboRotationPatternList.Text)
            If cboRotationPatternList.SelectedIndex = -1 Or drPattern Is Nothing Then Exit Sub
            For Each drShift As DataRow In GetRotationShifts(drPattern("RotationID")).Rows
                cboRotationPatternStartShiftList.Items.Add(drShift("SrNo").ToString & "-" & drShift("ShiftCode").ToString & " | " & drShift("ShiftName").ToString & " | " & drShift("Branch").ToString)
            Next
            If cboRotationPatternStartShiftList.Items.Count > 0 Then cboRotationPatternStartShiftList.SelectedIndex = 0
        Catch ex As Exception
            LogError(ex.Message, "frmShiftRotation - cboRotationPatternList_SelectedIndexChanged", True)
        End Try
    End Sub
#End Region

#Region "Rotation patterns"
    ''' <summary>
    ''' Read-only non-admins are ignored without a message. lnFixedRotationID is passed ByRef
    ''' because SaveRotationPattern resets it to 0 after saving.
    ''' </summary>
    Private Sub btnSaveFixedRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveFixedRotation.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        If SaveRotationPattern(ShiftRotationPattern.Shift_Fixed_Rotation, cboRotationPattern1, sprShiftRotation_Sheet1, lnFixedRotationID) Then blnFixedRotationChanged = False
    End Sub

    Private Sub btnSavedateWiseShiftRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavedateWiseShiftRotation.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        If SaveRotationPattern(ShiftRotationPattern.Shift_Datewise_Rotation, cboDatewiseRotationPattern1, sprDatewiseRotationDetails_Sheet1, lnDatewiseRotationID) Then blnDatewiseRotationChanged = False
    End Sub

    ''' <summary>Puts the pattern named in the combo into the grid; Save then keeps the changes (and a new name) to it.</summary>
    Private Sub btnModifyFixedRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifyFixedRotation.Click
        ' Keeps the loaded pattern's ID, or 0 when none was found, so the next Save updates that
        ' pattern instead of inserting a new one.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        lnFixedRotationID = LoadRotationPattern(cboRotationPattern1, sprShiftRotation_Sheet1)
        blnFixedRotationChanged = False
    End Sub

    Private Sub btnModifyDatewisePattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifyDatewisePattern.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        lnDatewiseRotationID = LoadRotationPattern(cboDatewiseRotationPattern1, sprDatewiseRotationDetails_Sheet1)
        blnDatewiseRotationChanged = False
    End Sub

    ''' <summary>
    ''' Fills the grid with the pattern named in the combo and returns its RotationID, or 0 on
    ''' failure. The FindStringExact check demands the name be in this combo's own list, so a fixed
    ''' pattern cannot be loaded into the datewise grid or the reverse.
    ''' </summary>
    Private Function LoadRotationPattern(ByVal cboPattern As ComboBox, ByVal shtGrid As FarPoint.Win.Spread.SheetView) As Long
        Try
            Dim drPattern As DataRow = FindRotation(cboPattern.Text)
            If drPattern Is Nothing OrElse cboPattern.FindStringExact(drPattern("PatternName").ToString) = -1 Then
                MsgBox("Select the Rotation Pattern to modify.", MsgBoxStyle.Information)
                Return 0
            End If
            Dim dtShifts As DataTable = GetRotationShifts(drPattern("RotationID"))
            shtGrid.RowCount = 0
            ' At least 10 rows, always with one empty row after the shifts: 12 shifts give 13
            ' rows, 3 shifts give 10.
            shtGrid.RowCount = Math.Max(10, dtShifts.Rows.Count + 1)
            For intRow As Integer = 0 To dtShifts.Rows.Count - 1
                shtGrid.Cells(intRow, 0).Text = dtShifts.Rows(intRow)("Branch").ToString
                shtGrid.Cells(intRow, 1).Text = dtShifts.Rows(intRow)("ShiftName").ToString
                shtGrid.Cells(intRow, 2).Text = dtShifts.Rows(intRow)("ShiftCode").ToString
                ' Dates are written only when the grid has more than four columns.
                If shtGrid.ColumnCount > 4 Then
                    If Not IsDBNull(dtShifts.Rows(intRow)("FomDate")) Then shtGrid.Cells(intRow, 3).Value = dtShifts.Rows(intRow)("FomDate")
                    If Not IsDBNull(dtShifts.Rows(intRow)("ToDate")) Then shtGrid.Cells(intRow, 4).Value = dtShifts.Rows(intRow)("ToDate")
                End If
            Next
            ' RotationPeriod is stored as the combo index, so it is restored straight into
            ' SelectedIndex; only the fixed grid has a period.
            If shtGrid Is sprShiftRotation_Sheet1 Then cboRotationPeriod.SelectedIndex = Val(drPattern("RotationPeriod").ToString)
            ' The combo takes the stored spelling, so a name typed in another case is shown as
            ' saved.
            cboPattern.Text = drPattern("PatternName").ToString
            Return drPattern("RotationID")
        Catch ex As Exception
            LogError(ex.Message, "frmShiftRotation - LoadRotationPattern", True)
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Saves the pattern in the grid: a new [RotationMaster] row (or the one Modify Pattern loaded)
    ''' and its shifts in [RotationDetails] numbered 1, 2... in grid order. A fixed pattern keeps
    ''' the period (the index of Weekly, Half Monthly, Monthly, Three Rotations per Month, as the
    ''' attendance code reads it); a datewise one keeps each shift's date range.
    ''' </summary>
    Private Function SaveRotationPattern(ByVal intRotationType As ShiftRotationPattern, ByVal cboPattern As ComboBox, ByVal shtGrid As FarPoint.Win.Spread.SheetView, ByRef lnRotationID As Long) As Boolean
        Try
            Dim strPatternName As String = Trim(cboPattern.Text)
            If strPatternName = "" Then
                MsgBox("Enter the Rotation Pattern Name.", MsgBoxStyle.Information)
                cboPattern.Focus()
                Return False
            End If
            Dim drSame As DataRow = FindRotation(strPatternName)
            ' A name used by another pattern is refused, while the pattern being modified may keep
            ' its own name. Example: editing ID 3 "Night" finds ID 3 and passes; a new pattern (ID
            ' 0) named "night" finds ID 3 and is refused.
            If drSame IsNot Nothing AndAlso Val(drSame("RotationID").ToString) <> lnRotationID Then
                MsgBox("Rotation Pattern " & strPatternName & " already exists." & vbCrLf & "Click Modify Pattern to change it.", MsgBoxStyle.Information)
                Return False
            End If
            ' Only fixed patterns need a period; datewise ones store none.
            If intRotationType = ShiftRotationPattern.Shift_Fixed_Rotation And cboRotationPeriod.SelectedIndex = -1 Then
                MsgBox("Select the Rotation Period.", MsgBoxStyle.Information)
                Return False
            End If
            ' Each filled row: its branch, shift ID (from the branch and code picked) and dates.
            Dim lstShifts As New List(Of Object())
            ' Rows with neither name nor code are skipped, so blank rows between shifts are
            ' allowed.
            For intRow As Integer = 0 To shtGrid.NonEmptyRowCount - 1
                If Trim(shtGrid.Cells(intRow, 1).Text) = "" And Trim(shtGrid.Cells(intRow, 2).Text) = "" Then Continue For
                ' The shift is found by branch and code, with quotes doubled for the Select filter
                ' literal; the name cell is not matched. The first match supplies the ShiftID.
                Dim arrShift() As DataRow = dtShiftList.Select("BranchName='" & Replace(shtGrid.Cells(intRow, 0).Text, "'", "''") & "' And ShiftCode='" & Replace(shtGrid.Cells(intRow, 2).Text, "'", "''") & "'")
                If arrShift.Length = 0 Then
                    MsgBox("Select the Shift from the list in Row No." & (intRow + 1).ToString, MsgBoxStyle.Information)
                    Return False
                End If
                ' Fixed patterns store null dates.
                Dim objFrom As Object = DBNull.Value, objTo As Object = DBNull.Value
                If intRotationType = ShiftRotationPattern.Shift_Datewise_Rotation Then
                    If Not IsDate(shtGrid.Cells(intRow, 3).Value) Then
                        MsgBox("Enter the From Date in Row No." & (intRow + 1).ToString, MsgBoxStyle.Information)
                        Return False
                    End If
                    ' The time part is dropped. The To Date is optional, but when given it may not
                    ' precede the From Date.
                    objFrom = CDate(shtGrid.Cells(intRow, 3).Value).Date
                    If IsDate(shtGrid.Cells(intRow, 4).Value) Then
                        objTo = CDate(shtGrid.Cells(intRow, 4).Value).Date
                        If objTo < objFrom Then
                            MsgBox("To Date is before From Date in Row No." & (intRow + 1).ToString, MsgBoxStyle.Information)
                            Return False
                        End If
                    End If
                End If
                ' The order branch, ShiftID, From, To is what the insert loop reads by index 0 to
                ' 3.
                lstShifts.Add(New Object() {shtGrid.Cells(intRow, 0).Text, arrShift(0)("ShiftID"), objFrom, objTo})
            Next
            If lstShifts.Count = 0 Then
                MsgBox("Select the Shifts of the Rotation Pattern.", MsgBoxStyle.Information)
                Return False
            End If

            CheckDatabaseConnection()
            ' A new pattern gets the organisation's highest RotationID plus one: IDs 1, 2, 5 give
            ' 6, and none gives 1. The ID is stored in the ByRef variable before the insert.
            If lnRotationID = 0 Then
                sqlCmdTPForms = New SqlCommand("Select IsNull(Max(RotationID),0)+1 From [RotationMaster] Where DeductorAssesseeNo=@DeductorAssesseeNo", cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                lnRotationID = Val(sqlCmdTPForms.ExecuteScalar().ToString)
                sqlCmdTPForms = New SqlCommand(InsertRotation, cnTpForms)
            Else
                sqlCmdTPForms = New SqlCommand(UpdateRotation, cnTpForms)
            End If
            ' A timeout of 0 lets the command run without a time limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
            sqlCmdTPForms.Parameters.Add("@RotationID", SqlDbType.BigInt).Value = lnRotationID
            sqlCmdTPForms.Parameters.Add("@PatternName", SqlDbType.NVarChar).Value = strPatternName
            sqlCmdTPForms.Parameters.Add("@RotationType", SqlDbType.SmallInt).Value = intRotationType
            ' A datewise pattern stores a NULL period. The update text ignores @RotationType.
            sqlCmdTPForms.Parameters.Add("@RotationPeriod", SqlDbType.SmallInt).Value = IIf(intRotationType = ShiftRotationPattern.Shift_Fixed_Rotation, cboRotationPeriod.SelectedIndex, DBNull.Value)
            ' NoOfShift is the number of kept rows, which is also the SrNo of the last shift.
            sqlCmdTPForms.Parameters.Add("@NoOfShift", SqlDbType.Int).Value = lstShifts.Count
            sqlCmdTPForms.ExecuteNonQuery()

            ' The shifts are written again whole, so removed rows go and SrNo follows the grid.
            sqlCmdTPForms = New SqlCommand(UpdateRotationDetails, cnTpForms)
            sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
            sqlCmdTPForms.Parameters.Add("@RotationID", SqlDbType.BigInt).Value = lnRotationID
            sqlCmdTPForms.ExecuteNonQuery()
            ' SrNo follows the kept rows with no gaps: filled grid rows 1, 3 and 4 become SrNo 1,
            ' 2, 3. Employees store the SrNo as CurrentShift, so reordering a pattern's shifts
            ' changes which shift that number names.
            For intShift As Integer = 0 To lstShifts.Count - 1
                sqlCmdTPForms = New SqlCommand(IIf(intRotationType = ShiftRotationPattern.Shift_Datewise_Rotation, InsertDatewiseRotation, InserRotationDetails), cnTpForms)
                sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
                sqlCmdTPForms.Parameters.Add("@RotationID", SqlDbType.BigInt).Value = lnRotationID
                ' Every shift row is stamped with the financial year of the session.
                sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = strFinancialYear
                sqlCmdTPForms.Parameters.Add("@Branch", SqlDbType.NVarChar).Value = lstShifts(intShift)(0)
                sqlCmdTPForms.Parameters.Add("@ShiftID", SqlDbType.BigInt).Value = lstShifts(intShift)(1)
                sqlCmdTPForms.Parameters.Add("@FomDate", SqlDbType.DateTime).Value = lstShifts(intShift)(2)
                sqlCmdTPForms.Parameters.Add("@ToDate", SqlDbType.DateTime).Value = lstShifts(intShift)(3)
                sqlCmdTPForms.Parameters.Add("@SrNo", SqlDbType.Int).Value = intShift + 1
                sqlCmdTPForms.ExecuteNonQuery()
            Next

            ' The grid is cleared for the next pattern.
            lnRotationID = 0
            ' The grid is reset to 10 empty rows and the combo emptied, so the reload below
            ' restores an empty name while the new pattern now appears in the lists.
            shtGrid.RowCount = 0
            shtGrid.RowCount = 10
            cboPattern.Text = ""
            LoadRotationPatternList()
            Return True
        Catch ex As Exception
            LogError(ex.Message, "frmShiftRotation - SaveRotationPattern", True)
        Finally
            sqlCmdTPForms = Nothing
        End Try
        Return False
    End Function

    ''' <summary>The list of a shift name cell shows name, branch and code; the ID stays hidden.</summary>
    Private Sub sprShiftRotation_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles sprShiftRotation.SubEditorOpening, sprDatewiseRotationDetails.SubEditorOpening
        ' Acts only on the shift name column. Width 400 matches the list width set at load.
        If e.Column <> 1 Then Exit Sub
        Dim spr As FarPoint.Win.Spread.FpSpread = CType(e.SubEditor, FarPoint.Win.Spread.FpSpread)
        spr.Width = 400
        ' Labels are set only when the list has dtShiftList's four columns; column 3, the ShiftID,
        ' is hidden.
        If spr.ActiveSheet.ColumnCount < 4 Then Exit Sub
        spr.ActiveSheet.Columns(0).Label = "Shift Name"
        spr.ActiveSheet.Columns(1).Label = "Branch"
        spr.ActiveSheet.Columns(2).Label = "Code"
        spr.ActiveSheet.Columns(3).Visible = False
        ' No row starts active, so the check on closing sees a real pick.
        spr.ActiveSheet.ActiveRowIndex = -1
    End Sub

    ''' <summary>The picked shift's branch and code go into the row.</summary>
    Private Sub RotationGrid_SubEditorClosed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorClosedEventArgs) Handles sprShiftRotation.SubEditorClosed, sprDatewiseRotationDetails.SubEditorClosed
        ' List columns 0 name, 1 branch and 2 code go into grid columns 1, 0 and 2. With no pick,
        ' the row index stays -1 from the opening handler and the row is left unchanged.
        If e.Column <> 1 Then Exit Sub
        Dim spr As FarPoint.Win.Spread.FpSpread = CType(e.SubEditor, FarPoint.Win.Spread.FpSpread)
        Dim intPick As Integer = spr.ActiveSheet.ActiveRowIndex
        If intPick = -1 Or spr.ActiveSheet.RowCount = 0 Then Exit Sub
        Dim shtGrid As FarPoint.Win.Spread.SheetView = CType(sender, FarPoint.Win.Spread.FpSpread).ActiveSheet
        shtGrid.Cells(e.Row, 0).Text = spr.ActiveSheet.Cells(intPick, 1).Text
        shtGrid.Cells(e.Row, 1).Text = spr.ActiveSheet.Cells(intPick, 0).Text
        shtGrid.Cells(e.Row, 2).Text = spr.ActiveSheet.Cells(intPick, 2).Text
        ' Marks whichever of the two grids raised the event as changed.
        If sender Is sprShiftRotation Then blnFixedRotationChanged = True Else blnDatewiseRotationChanged = True
    End Sub

    ''' <summary>Adds a row at the active row of the grid the menu acts on (the end when none is active).</summary>
    Private Sub mnyAddEmployees_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnyAddEmployees.Click
        ' The grid comes from ActiveRotationGrid; the new row goes before the active row, or at
        ' the end when no row is active, and that grid's changed flag is set.
        Dim sprGrid As FarPoint.Win.Spread.FpSpread = ActiveRotationGrid()
        Dim intRow As Integer = sprGrid.ActiveSheet.ActiveRowIndex
        If intRow = -1 Then intRow = sprGrid.ActiveSheet.RowCount
        sprGrid.ActiveSheet.AddRows(intRow, 1)
        If sprGrid Is sprShiftRotation Then blnFixedRotationChanged = True
        If sprGrid Is sprDatewiseRotationDetails Then blnDatewiseRotationChanged = True
        If sprGrid Is sprAssignShift Then blnAssignShiftChanged = True
    End Sub
#End Region

#Region "Assigning rotations to employees"
    ''' <summary>A pattern picked in a row offers that pattern's shifts as start shift, the first one taken.</summary>
    Private Sub sprAssignShift_PatternCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprAssignShift.ComboCloseUp
        ' Only the pattern column. An unknown pattern name leaves the start shift cell as it was.
        If e.Column <> 3 Then Exit Sub
        Try
            Dim drPattern As DataRow = FindRotation(sprAssignShift_Sheet1.Cells(e.Row, 3).Text)
            If drPattern Is Nothing Then Exit Sub
            Dim cboStart As ComboBoxCellType = StartShiftCellType(GetRotationShifts(drPattern("RotationID")))
            sprAssignShift_Sheet1.Cells(e.Row, 4).CellType = cboStart
            ' A pattern with no shifts leaves the start shift blank.
            sprAssignShift_Sheet1.Cells(e.Row, 4).Text = IIf(cboStart.Items.Length > 0, cboStart.Items(0), "")
        Catch ex As Exception
            LogError(ex.Message, "frmShiftRotation - sprAssignShift_PatternCloseUp", True)
        End Try
    End Sub

    ''' <summary>Gives every employee listed the pattern, start shift and w.e.f date chosen above the grid.</summary>
    Private Sub btnAssignRotationPatternToGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignRotationPatternToGroup.Click
        ' Read-only non-admins are ignored without a message.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Try
            Dim drPattern As DataRow = FindRotation(cboRotationPatternList.Text)
            Dim dtEffective As Date
            If cboRotationPatternList.SelectedIndex = -1 Or drPattern Is Nothing Then
                MsgBox("Select the Rotation Pattern.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If cboRotationPatternStartShiftList.SelectedIndex = -1 Then
                MsgBox("Select the Start Shift.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The date must match dd/MM/yyyy exactly, with two-digit day and month and a
            ' four-digit year; anything else is refused.
            If Not Date.TryParseExact(mskRotationEffectiveDate.Text, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtEffective) Then
                MsgBox("Enter the valid w.e.f Date.", MsgBoxStyle.Information)
                mskRotationEffectiveDate.Focus()
                Exit Sub
            End If
            Dim lstEmployees As New List(Of Long)
            ' Takes every row with an EmployeeID, so every employee the filters list gets the
            ' pattern, whatever their row shows.
            For intRow As Integer = 0 To sprAssignShift_Sheet1.RowCount - 1
                If Val(sprAssignShift_Sheet1.Cells(intRow, 5).Text) <> 0 Then lstEmployees.Add(Val(sprAssignShift_Sheet1.Cells(intRow, 5).Text))
            Next
            If lstEmployees.Count = 0 Then
                MsgBox("No Employee is listed for the selected criteria.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If MsgBox("Do you want to assign the Rotation Pattern " & cboRotationPatternList.Text & " to the " & lstEmployees.Count.ToString & " employee(s) listed w.e.f " & Format(dtEffective, "dd/MM/yyyy") & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            ' The pattern's shifts are read once and shared by every employee's save.
            Dim dtShifts As DataTable = GetRotationShifts(drPattern("RotationID"))
            ' Val reads the SrNo before "-", e.g. "3-N | ..." gives 3.
            Dim intStart As Integer = Val(cboRotationPatternStartShiftList.Text)
            For Each lnEmployeeID As Long In lstEmployees
                ' Each employee's row of that date is updated or added; rotations on other dates
                ' stay.
                SaveEmployeeShift(lnEmployeeID, drPattern("RotationID"), dtEffective, intStart, dtShifts)
            Next
            LoadEmployeeShiftAssignment()
        Catch ex As Exception
            LogError(ex.Message, "frmShiftRotation - btnAssignRotationPatternToGroup_Click", True)
        End Try
    End Sub

    ''' <summary>Saves the rows of the grid that have a pattern: the rotation from their w.e.f date.</summary>
    Private Sub btnAssignShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignShift.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Try
            With sprAssignShift_Sheet1
                ' Every row is checked before any is saved.
                For intRow As Integer = 0 To .RowCount - 1
                    ' Rows without an EmployeeID or a pattern are skipped in both passes, so
                    ' clearing a pattern cell does not remove a saved rotation.
                    If Val(.Cells(intRow, 5).Text) = 0 Or Trim(.Cells(intRow, 3).Text) = "" Then Continue For
                    ' The first pass only checks, so one bad row stops the save before anything is
                    ' written.
                    If FindRotation(.Cells(intRow, 3).Text) Is Nothing Then
                        MsgBox("Select the Rotation Pattern of " & .Cells(intRow, 1).Text & ".", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    If Not IsDate(.Cells(intRow, 2).Value) Then
                        MsgBox("Enter the Rotation w.e.f Date of " & .Cells(intRow, 1).Text & ".", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Next
                For intRow As Integer = 0 To .RowCount - 1
                    If Val(.Cells(intRow, 5).Text) = 0 Or Trim(.Cells(intRow, 3).Text) = "" Then Continue For
                    ' Val reads the SrNo from the start cell; a blank cell gives 0, which Math.Max
                    ' raises to 1. The shifts are read afresh for every row, and the time part of
                    ' the date is dropped.
                    Dim drPattern As DataRow = FindRotation(.Cells(intRow, 3).Text)
                    ' No start shift picked means the pattern's first shift.
                    SaveEmployeeShift(Val(.Cells(intRow, 5).Text), drPattern("RotationID"), CDate(.Cells(intRow, 2).Value).Date, Math.Max(1, Val(.Cells(intRow, 4).Text)), GetRotationShifts(drPattern("RotationID")))
                Next
            End With
            LoadEmployeeShiftAssignment()
        Catch ex As Exception
            LogError(ex.Message, "frmShiftRotation - btnAssignShift_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Writes an employee's rotation from a date: the row of that date in [EmployeeShiftDetails]
    ''' is updated, or a new one added, with the start shift's SrNo as CurrentShift and its code and ID.
    ''' </summary>
    Private Sub SaveEmployeeShift(ByVal lnEmployeeID As Long, ByVal lnRotationID As Long, ByVal dtEffective As Date, ByVal intStartShift As Integer, ByVal dtShifts As DataTable)
        ' The start shift is found by SrNo; if none matches (e.g. 0 or past the last shift), the
        ' first row, the lowest SrNo, is used. A pattern with no shifts stores NULL shift, code
        ' and ID.
        Dim arrStart() As DataRow = dtShifts.Select("SrNo=" & intStartShift.ToString)
        If arrStart.Length = 0 And dtShifts.Rows.Count > 0 Then arrStart = New DataRow() {dtShifts.Rows(0)}
        CheckDatabaseConnection()
        ' An existing row on exactly that date is overwritten; a new date adds a row, and
        ' LoadEmployeeShiftAssignment then shows the latest date.
        sqlCmdTPForms = New SqlCommand("Select Count(*) From [EmployeeShiftDetails] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And RDate=@RDate", cnTpForms)
        sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
        sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = lnEmployeeID
        sqlCmdTPForms.Parameters.Add("@RDate", SqlDbType.DateTime).Value = dtEffective.Date
        Dim strSave As String = IIf(Val(sqlCmdTPForms.ExecuteScalar().ToString) > 0, UpdateShift, InsertShift)
        sqlCmdTPForms = New SqlCommand(strSave, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
        sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = lnEmployeeID
        sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = strFinancialYear
        sqlCmdTPForms.Parameters.Add("@RotationID", SqlDbType.BigInt).Value = lnRotationID
        sqlCmdTPForms.Parameters.Add("@RDate", SqlDbType.DateTime).Value = dtEffective.Date
        sqlCmdTPForms.Parameters.Add("@CurrentShift", SqlDbType.Int).Value = IIf(arrStart.Length > 0, arrStart(0)("SrNo"), DBNull.Value)
        sqlCmdTPForms.Parameters.Add("@ShiftCode", SqlDbType.NVarChar).Value = IIf(arrStart.Length > 0, arrStart(0)("ShiftCode"), DBNull.Value)
        sqlCmdTPForms.Parameters.Add("@ShiftID", SqlDbType.BigInt).Value = IIf(arrStart.Length > 0, arrStart(0)("ShiftID"), DBNull.Value)
        sqlCmdTPForms.ExecuteNonQuery()
        sqlCmdTPForms = Nothing
        ' Cleared after each save because the grid is reloaded from the saved data right after.
        blnAssignShiftChanged = False
    End Sub
#End Region
End Class
