' Builds the manual attendance entry screen. On load it fills the group, branch and department
' filter combos, each starting with an "ALL" entry, and works out whether the logged-in user may
' edit attendance. The load handler keeps blnFormLoadInProgress True while it sets the combos, so
' cboGroup_SelectedIndexChanged returns early; it then sets the access fields and calls that
' handler itself once. The handler queries the current deductor's employees who have no leaving
' date and match the chosen filters. It binds them to sprAttendanceEntry, lays out sixteen columns
' of shift and time data, and hands off to mskDate_KeyPress to show attendance for the date in
' mskDate. In the visible grid only In Time and Out Time can be edited, and these are locked too
' when access is not authorised or read only.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmManualAttendanceEntry
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents sprAttendanceEntry As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAttendanceEntry_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents mskDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents pnlEmployeewiseAttendance As System.Windows.Forms.Panel
    Friend WithEvents cboEmployeeName As System.Windows.Forms.ComboBox
    Friend WithEvents btnCloseEmpAtt As System.Windows.Forms.Button
    Friend WithEvents btnSaveEmpAtt As System.Windows.Forms.Button
    Friend WithEvents sprEmpAttendance As FarPoint.Win.Spread.FpSpread

    ''' <summary>
    ''' Employee rows for the grid. This set is cleared at the start of every
    ''' cboGroup_SelectedIndexChanged call and is bound as the data source of sprAttendanceEntry.
    ''' </summary>
    Dim dsEmployeeeList As New DataSet
    ''' <summary>
    ''' True while the load handler sets the filter combos, so that cboGroup_SelectedIndexChanged
    ''' returns without running a query.
    ''' </summary>
    Dim blnFormLoadInProgress As Boolean
    ''' <summary>
    ''' Set only when the access level is not ADMIN; for ADMIN it keeps its default of zero.
    ''' </summary>
    Dim intAttendanceAccessStatus As Integer  '>>1 - Read Write, 2- ReadOnly, 3 - No Access
    ''' <summary>
    ''' Receives the securable rows for the user's access level in a table named UserPermissions,
    ''' which the load handler reads back as Tables(0).
    ''' </summary>
    Dim Permissions As New DataSet
    Dim strAccessUserLevel As String
    ''' <summary>
    ''' True only when the user's level lists Attendance_Entry without ReadWrite; the group handler
    ''' then locks the In Time and Out Time columns.
    ''' </summary>
    Dim blnAttendanceReadOnly As Boolean
    Dim adPermission As New SqlClient.SqlDataAdapter

    
    ''' <summary>
    ''' Sizes the panels and grids to the primary screen's working area, fills the three filter
    ''' combos, resolves attendance rights and then loads the employee grid. Any runtime error is
    ''' logged and control jumps to L0, so the steps after a failing line are skipped.
    ''' </summary>
    Private Sub frmManualAttendanceEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L1
100:    Panel1.Width = Screen.PrimaryScreen.WorkingArea.Width - 20
110:    Panel2.Width = Screen.PrimaryScreen.WorkingArea.Width - 20
        pnlEmployeewiseAttendance.Width = Screen.PrimaryScreen.WorkingArea.Width - 20
120:    sprAttendanceEntry.Width = Screen.PrimaryScreen.WorkingArea.Width - 30
        sprEmpAttendance.Width = Screen.PrimaryScreen.WorkingArea.Width - 30

130:    blnFormLoadInProgress = True
140:    lblDeductorName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text

        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Panel2.BackColor = Color.Transparent
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage

            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnSaveEmpAtt.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnCloseEmpAtt.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        cboEmployeeName.Items.Clear()

        Dim adGroupDetails As New SqlClient.SqlDataAdapter
        Dim adDeptDetails As New SqlClient.SqlDataAdapter
        Dim dsGroupDetails As New DataSet
        Dim dtGroupDetails As New DataTable
        Dim dtDeptDetails As New DataTable
        Dim intCounter As Integer

150:    StrSql = "Select Distinct [Group] " & _
                 "From [EmployeeInfo] " & _
                 "Where DeductorId=" & intDeductorId.ToString & " And [Group] Is Not Null And [Group] <> '' " & _
                 "Order By [Group]"
160:    CheckDatabaseConnection()
170:    adGroupDetails = New SqlDataAdapter(StrSql, cnTpForms)
180:    adGroupDetails.Fill(dsGroupDetails, "GroupDetails")
190:    dtGroupDetails = dsGroupDetails.Tables("GroupDetails")
        ' dtGroupDetails now holds the deductor's distinct non-empty groups. An "ALL" row is put
        ' at index 0, and cboGroup_SelectedIndexChanged treats index 0 as no group filter.
        Dim rowNew As DataRow = dtGroupDetails.NewRow()
200:    rowNew(0) = "ALL"
        dtGroupDetails.Rows.InsertAt(rowNew, 0)
210:    cboGroup.DataSource = dtGroupDetails
220:    cboGroup.DisplayMember = dtGroupDetails.Columns(0).ColumnName

230:    cboBranch.Items.Clear()
        ' Branch names come from a grid on frmOrganisationIndex, picked by its office type. Index
        ' 0 reads sprBranchInfo, index 1 reads sprSubBranchDetails, and any other index leaves
        ' only "ALL".
        cboBranch.Items.Add("ALL")

240:    Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
            Case 0
250:            For intCounter = 0 To frmOrganisationIndex.sprBranchInfo_Sheet1.NonEmptyRowCount - 1
260:                If Trim(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(intCounter, 0).Text) <> "" Then
                        ' A non-empty branch is added when the user is ADMIN or when
                        ' PermittedBranch lists it for this assessee. Single quotes in the name
                        ' are doubled for the Select filter. Because And does not short-circuit,
                        ' PermittedBranch.Tables(0) is read even for ADMIN.
                        If UCase(strLoginUserName) <> "ADMIN" And PermittedBranch.Tables(0).Select("DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Branchpermitted='" & Replace(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(intCounter, 0).Text, "'", "''") & "'").Length = 0 Then
280:                    Else
290:                        cboBranch.Items.Add(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(intCounter, 0).Text)
300:                    End If
                    End If
310:            Next
320:        Case 1
330:            For intCounter = 0 To frmOrganisationIndex.sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
340:                If Trim(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(intCounter, 0).Text) <> "" Then
                        ' Same permission rule as above, applied to the sub-branch rows.
                        If UCase(strLoginUserName) <> "ADMIN" And PermittedBranch.Tables(0).Select("DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Branchpermitted='" & Replace(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(intCounter, 0).Text, "'", "''") & "'").Length = 0 Then
360:                    Else
370:                        cboBranch.Items.Add(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(intCounter, 0).Text)
380:                    End If
                    End If
390:            Next
400:    End Select

430:    StrSql = "Select Distinct Departmentname From [Employee Department Info]  " & _
                 "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " " & _
                 "And Departmentname Is Not Null And Departmentname <> ' ' " & _
                 "order By Departmentname"
460:    CheckDatabaseConnection()
470:    adDeptDetails = New SqlDataAdapter(StrSql, cnTpForms)
480:    adDeptDetails.Fill(dsGroupDetails, "Dept")
490:    dtDeptDetails = dsGroupDetails.Tables("Dept")
        ' The same "ALL" row at index 0 as for groups. Both tables live in dsGroupDetails under
        ' different names.
        Dim rowNewdept As DataRow = dtDeptDetails.NewRow()
500:    rowNewdept(0) = "ALL"
        dtDeptDetails.Rows.InsertAt(rowNewdept, 0)
510:    cboDepartment.DataSource = dtDeptDetails
520:    cboDepartment.DisplayMember = dtDeptDetails.Columns(0).ColumnName

530:    cboGroup.SelectedIndex = 0
540:    cboBranch.SelectedIndex = 0
550:    cboDepartment.SelectedIndex = 0

560:    blnFormLoadInProgress = False
565:    mskDate.Text = Format(Today, "dd/MM/yyyy")

        ' The combos were set to index 0 while the load flag was still True, so the employee list
        ' is loaded below, once the access status is set.
        If blnAdminLevel = False Then
            ' For a non-admin user the level comes from the PermittedOrganisations row for this
            ' assessee. If there is no row, strAccessUserLevel keeps its earlier value; a null
            ' AccessLevel gives an empty string.
            If PermittedOrganisations.Tables("PermittedOrganisations").Select("DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "").Length > 0 Then
                strAccessUserLevel = IIf(IsDBNull(PermittedOrganisations.Tables(0).Select("DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "")(0).Item("AccessLevel")), "", PermittedOrganisations.Tables(0).Select("DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "")(0).Item("AccessLevel"))
            End If
            ' Securables are matched case-insensitively by upper-casing both sides. The level goes
            ' in as the @AccessLevel parameter.
            StrSql = "Select Securables,ReadWrite,ReadOnly " & _
                     "From [EnterPrize Securables Details] " & _
                     "Where Upper(AccessLevel)=@AccessLevel"
            CheckDatabaseConnection()
            adPermission = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adPermission.SelectCommand.Parameters.AddWithValue("@AccessLevel", UCase(strAccessUserLevel))

            adPermission.Fill(Permissions, "UserPermissions")
        Else
            ' Admins get the level "Admin". This also makes the rights check below skip, leaving
            ' intAttendanceAccessStatus at zero and blnAttendanceReadOnly False.
            strAccessUserLevel = "Admin"
            StrSql = "Select Securables,ReadWrite,ReadOnly " & _
           "From [EnterPrize Securables Details] " & _
           "Where Upper(AccessLevel)='" & UCase(strAccessUserLevel) & "'"
            CheckDatabaseConnection()
            adPermission = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)

            adPermission.Fill(Permissions, "UserPermissions")
        End If

        If UCase(strAccessUserLevel) <> "ADMIN" Then
            ' Rights for Attendance_Entry: no row means not authorised, ReadWrite True gives full
            ' access, and anything else is read only. For example, a row with ReadWrite False sets
            ' blnAttendanceReadOnly True, and the group handler then locks columns 8 and 9.
            If Permissions.Tables(0).Select("Securables=" & Convert.ToInt64(clsEnterPrize_TDS.Securables.Attendance_Entry).ToString).Length = 0 Then
                intAttendanceAccessStatus = UserAccessStatus.NotAuthorised
            ElseIf Permissions.Tables(0).Select("Securables=" & Convert.ToInt64(clsEnterPrize_TDS.Securables.Attendance_Entry).ToString)(0).Item("ReadWrite") = True Then
                intAttendanceAccessStatus = UserAccessStatus.FullAccess
                blnAttendanceReadOnly = False
            Else
                intAttendanceAccessStatus = UserAccessStatus.ReadOnly
                blnAttendanceReadOnly = True
            End If
        End If
        ' Called directly because the SelectedIndex changes above happened while the load flag was
        ' set, and the handler returned early then.
        cboGroup_SelectedIndexChanged(sender, e)

' Both the normal path and the error path pass here, so the load flag is cleared before the
' handler exits.
L0:
600:    blnFormLoadInProgress = False

        Exit Sub

' Logs the error under this handler's name, then resumes at L0, which skips every step after the
' failing one.
L1:
610:    LogError(Err.Description, "frmManualAttendanceEntry_Load", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Rebuilds the employee grid from the current group, branch and department choices. cboBranch
    ''' and cboDepartment are only read here.
    ''' </summary>
    Private Sub cboGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroup.SelectedIndexChanged
        Dim strSql As String
        Dim intCounter As Integer
        Dim adEmployeeList As SqlClient.SqlDataAdapter

        ' dsEmployeeeList is cleared before the early exit, so a call with index -1 or during load
        ' leaves it empty.
        On Error GoTo L1
100:    dsEmployeeeList.Clear()

110:    If cboGroup.SelectedIndex = -1 Or blnFormLoadInProgress = True Then Exit Sub
        ' DateCellType1 shows the date and 12-hour time with AM/PM for In and Out Time.
        ' DateCellType2 shows only the time, for the shift times.
        Dim DateCellType1 As New DateTimeCellType
        DateCellType1.DateTimeFormat = DateTimeFormat.UserDefined
        DateCellType1.UserDefinedFormat = "dd/MM/yyyy hh:mm:ss tt"

        Dim DateCellType2 As New DateTimeCellType
        DateCellType2.DateTimeFormat = DateTimeFormat.TimeOnly
120:    strSql = "Select EmployeeId,EmpID,FirstName,MiddleName,LastName,Department,Designation,Class From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & ""

130:    Select Case cboGroup.SelectedIndex
            ' With any group, a user other than ADMIN sees only branches listed in
            ' UserBranchPermission, unless office type 2 is selected.
            Case -1, 0
125:            If UCase(strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                    ' Unless office type 2 is selected, a non-ADMIN user is limited to branches
                    ' listed for that user name and assessee in UserBranchPermission.
                    strSql = strSql & " And Branch In (Select Branchpermitted From [UserBranchPermission] " & _
                             "Where UserName=@UserName " & _
                             "And DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ")"
                Else
                    strSql = strSql
                End If
140:        Case Else
150:            strSql = strSql & " And Upper([Group])=@Group"
                ' The group compare uses upper-cased text on both sides, because @Group is
                ' upper-cased when it is bound.
                If UCase(strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                    strSql = strSql & " And Branch In (Select Branchpermitted From [UserBranchPermission] " & _
                             "Where UserName=@UserName " & _
                             "And DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ")"
                End If
160:    End Select

        ' Index 0 is the "ALL" entry added during load, so it adds no branch filter. The
        ' department filter below follows the same rule.
        Select Case cboBranch.SelectedIndex
            Case -1, 0
                strSql = strSql
            Case Else
                strSql = strSql & " And Upper(Branch)=@Branch"
        End Select

170:    Select Case cboDepartment.SelectedIndex
            Case -1, 0
                strSql = strSql
            Case Else
                strSql = strSql & " And Upper(Department)=@Department"
        End Select
        ' Show_R keeps rows whose ERUA is 1 or null, and Show_U keeps rows whose ERUA is 0. Any
        ' other varRUSDA value adds no ERUA condition.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                strSql = strSql & " And (ERUA=1 Or ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                strSql = strSql & " And ERUA=0"
        End Select
        ' Keeps only employees without a leaving date. Null, empty text and the blank date mask "
        ' /  /" all count as no date.
        strSql = strSql & " And (LeavingDate Is Null Or LeavingDate = '' or LeavingDate='  /  /')"
180:    If blnAlwaysSortEmployeeByCode = True Then
            strSql = strSql & " Order By EmpID"
        Else
            strSql = strSql & " Order By FirstName,MiddleName,LastName"
        End If

185:    adEmployeeList = New SqlClient.SqlDataAdapter
190:    CheckDatabaseConnection()
        ' All four parameters are added on every call, whether or not the built SQL uses them.
        adEmployeeList = New SqlClient.SqlDataAdapter(strSql, cnTpForms)
        adEmployeeList.SelectCommand.Parameters.AddWithValue("@UserName", strLoginUserName & "")
        adEmployeeList.SelectCommand.Parameters.AddWithValue("@Group", UCase(cboGroup.Text))
        adEmployeeList.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
        adEmployeeList.SelectCommand.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
200:    adEmployeeList.Fill(dsEmployeeeList, "EmployeeList")

210:    sprAttendanceEntry.DataSource = dsEmployeeeList


        ' After binding, the sheet is cut to five columns and widths are set for columns 1 to 4.
        ' The layout from column 5 onward is then built by hand.
        sprAttendanceEntry_Sheet1.ColumnCount = 5
        sprAttendanceEntry_Sheet1.Columns(1).Width = 60
        sprAttendanceEntry_Sheet1.Columns(2).Width = 80
        sprAttendanceEntry_Sheet1.Columns(3).Width = 70
        sprAttendanceEntry_Sheet1.Columns(4).Width = 80

240:    intCounter = 5
        ' Each guard grows the sheet by one so the next index exists. At index 5 the count goes
        ' from 5 to 6; in the same way, every later index k leaves k plus 1 columns.
        If intCounter >= sprAttendanceEntry_Sheet1.ColumnCount - 1 Then sprAttendanceEntry_Sheet1.ColumnCount += 1
250:    sprAttendanceEntry_Sheet1.Columns(intCounter).Label = "Shift Name"
251:    sprAttendanceEntry_Sheet1.Columns(intCounter).Width = 100
        intCounter += 1
        If intCounter >= sprAttendanceEntry_Sheet1.ColumnCount - 1 Then sprAttendanceEntry_Sheet1.ColumnCount += 1
        sprAttendanceEntry_Sheet1.Columns(intCounter).Label = "Shift In Time"
        sprAttendanceEntry_Sheet1.Columns(intCounter).CellType = DateCellType2
        sprAttendanceEntry_Sheet1.Columns(intCounter).Width = 80
        sprAttendanceEntry_Sheet1.Columns(intCounter).AllowAutoFilter = True
        intCounter += 1
        If intCounter >= sprAttendanceEntry_Sheet1.ColumnCount - 1 Then sprAttendanceEntry_Sheet1.ColumnCount += 1
        sprAttendanceEntry_Sheet1.Columns(intCounter).Label = "Shift Out Time"
        sprAttendanceEntry_Sheet1.Columns(intCounter).CellType = DateCellType2
        sprAttendanceEntry_Sheet1.Columns(intCounter).Width = 80
        sprAttendanceEntry_Sheet1.Columns(intCounter).AllowAutoFilter = True
        intCounter += 1
260:    If intCounter >= sprAttendanceEntry_Sheet1.ColumnCount - 1 Then sprAttendanceEntry_Sheet1.ColumnCount += 1
270:    sprAttendanceEntry_Sheet1.Columns(intCounter).Label = "In Time"
280:    sprAttendanceEntry_Sheet1.Columns(intCounter).CellType = DateCellType1
290:    sprAttendanceEntry_Sheet1.Columns(intCounter).Width = 140
        sprAttendanceEntry_Sheet1.Columns(intCounter).AllowAutoFilter = True

310:    intCounter += 1
320:    If intCounter >= sprAttendanceEntry_Sheet1.ColumnCount - 1 Then sprAttendanceEntry_Sheet1.ColumnCount += 1
330:    sprAttendanceEntry_Sheet1.Columns(intCounter).Label = "Out Time"
340:    sprAttendanceEntry_Sheet1.Columns(intCounter).CellType = DateCellType1
350:    sprAttendanceEntry_Sheet1.Columns(intCounter).Width = 140
        sprAttendanceEntry_Sheet1.Columns(intCounter).AllowAutoFilter = True

        '************To avoid displaying these data, shift details are appended to these columns************
        intCounter += 1
        ' Hidden column 10 takes ShiftID and column 11 takes RotationID.
        If intCounter >= sprAttendanceEntry_Sheet1.ColumnCount - 1 Then sprAttendanceEntry_Sheet1.ColumnCount += 1
        sprAttendanceEntry_Sheet1.Columns(intCounter).Label = "ShiftID"
        sprAttendanceEntry_Sheet1.Columns(intCounter).Visible = False
        intCounter += 1
        If intCounter >= sprAttendanceEntry_Sheet1.ColumnCount - 1 Then sprAttendanceEntry_Sheet1.ColumnCount += 1
        sprAttendanceEntry_Sheet1.Columns(intCounter).Label = "RotationID"
        sprAttendanceEntry_Sheet1.Columns(intCounter).Visible = False

        ' Hidden columns 12 to 15 take Branch, Designation, Department and Class.
        intCounter += 1
        If intCounter >= sprAttendanceEntry_Sheet1.ColumnCount - 1 Then sprAttendanceEntry_Sheet1.ColumnCount += 1
        sprAttendanceEntry_Sheet1.Columns(intCounter).Label = "Branch"
        sprAttendanceEntry_Sheet1.Columns(intCounter).Visible = False
        intCounter += 1
        If intCounter >= sprAttendanceEntry_Sheet1.ColumnCount - 1 Then sprAttendanceEntry_Sheet1.ColumnCount += 1
        sprAttendanceEntry_Sheet1.Columns(intCounter).Label = "Designation"
        sprAttendanceEntry_Sheet1.Columns(intCounter).Visible = False
        intCounter += 1
        If intCounter >= sprAttendanceEntry_Sheet1.ColumnCount - 1 Then sprAttendanceEntry_Sheet1.ColumnCount += 1
        sprAttendanceEntry_Sheet1.Columns(intCounter).Label = "Department"
        sprAttendanceEntry_Sheet1.Columns(intCounter).Visible = False
        intCounter += 1
        If intCounter >= sprAttendanceEntry_Sheet1.ColumnCount - 1 Then sprAttendanceEntry_Sheet1.ColumnCount += 1
        sprAttendanceEntry_Sheet1.Columns(intCounter).Label = "Class"
        sprAttendanceEntry_Sheet1.Columns(intCounter).Visible = False

        ' intCounter ends at 16, the count the last guard already reached. Columns 0 to 9 stay
        ' visible.
        intCounter += 1
        sprAttendanceEntry_Sheet1.Columns.Count = intCounter

        sprAttendanceEntry.VerticalScrollBarPolicy = ScrollBarPolicy.Never
        ' Columns 0 to 7 hold the employee data, shift name and shift times, and are made
        ' read-only. Only In Time (8) and Out Time (9) are left open.
        For intCounter = 0 To 7
            sprAttendanceEntry_Sheet1.Columns(intCounter).Locked = True
        Next
        ' The date box's key handler is driven with a carriage-return KeyPressEventArgs, so its
        ' Enter path runs without a real keystroke.
        Dim e1 As KeyPressEventArgs = New KeyPressEventArgs(Chr(Keys.Enter))
        mskDate_KeyPress(sender, e1)    'Inserted To Display Attendance Matrix

        ' Locking runs after the attendance is displayed. For NotAuthorised or read-only users,
        ' columns 8 and 9 are locked too, which makes every visible column uneditable.
        If intAttendanceAccessStatus = UserAccessStatus.NotAuthorised Or blnAttendanceReadOnly = True Then
            sprAttendanceEntry_Sheet1.Columns(8).Locked = True
            sprAttendanceEntry_Sheet1.Columns(9).Locked = True
        End If

L0:
360:    strSql = vbNullString

        Exit Sub
' Logs the error under this handler's name. L0 then clears the local SQL text before exit.
L1:
370:    LogError(Err.Description, "cboGroup_SelectedIndexChanged", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Each instance is opened as an MDI child of frmTaxProMainForm once its designer controls
    ''' exist.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub
End Class
