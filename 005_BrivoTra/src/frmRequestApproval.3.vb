' Shows a grid of attendance requests for approval, filtered by branch, department, status and a
' from/to date range. On load it sizes and optionally themes the controls, then fills the branch
' and department filters and the request-type and employee-name dropdown columns from the
' database. It also hides any grid columns listed in a text file beside the program. Queries reuse
' shared SQL-string, command and reader variables, so each query calls CheckDatabaseConnection
' first and closes its reader before the next one starts. GateDatesInRage builds a comma-separated
' list of consecutive days after a given date.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmRequestApproval
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each adapter fills its matching DataSet once during Load, so Tables(0) in each set is the
    ''' only table it holds.
    ''' </summary>
    Dim adReqType As New SqlClient.SqlDataAdapter
    Dim adEmployee As New SqlClient.SqlDataAdapter
    Dim dsReqType As New DataSet
    Dim dsEmployee As New DataSet

    Public Sub New()
        InitializeComponent()
        ' The form opens as a child window inside the main MDI form.
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Returns the days after FrDate, not FrDate itself, as one comma-separated string: FrDate 10
    ''' Jan with intInterval 3 gives "11 Jan,12 Jan,13 Jan" in the current culture's date format. An
    ''' interval of 0 returns FrDate alone, and a negative interval returns an empty string.
    ''' </summary>
    Private Function GateDatesInRage(ByVal FrDate As Date, ByVal intInterval As Long) As String
        'Return coma seperted Gate Date from given Gate
        Dim strGateDates As String
        If Not IsDate(FrDate) Then strGateDates = ""
        strGateDates = ""
        If intInterval = 0 Then
            strGateDates = FrDate
        End If
        For i As Long = 1 To intInterval
            If strGateDates = "" Then
                ' Formatting and then passing through DateValue drops the time of day, so each
                ' listed day carries no time part.
                strGateDates = DateAdd(DateInterval.Day, i, DateValue(Format(FrDate, "dd/MM/yyyy HH:mm:ss")))
            Else
                strGateDates = strGateDates & "," & DateAdd(DateInterval.Day, i, DateValue(Format(FrDate, "dd/MM/yyyy HH:mm:ss")))
            End If
        Next
        Return strGateDates
    End Function

    Private Sub frmRequestApproval_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Puts the cursor back to normal in case the form is closed while a wait cursor is
        ' showing.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmRequestApproval_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' The panels, group boxes and grid are stretched to the primary screen's working
            ' width, with the grid 10 pixels narrower than the boxes that hold it.
            Panel1.Width = Screen.PrimaryScreen.WorkingArea.Width - 20
            GroupBox1.Width = Screen.PrimaryScreen.WorkingArea.Width - 20
            GroupBox2.Width = Screen.PrimaryScreen.WorkingArea.Width - 20
            sprApprovalList.Width = Screen.PrimaryScreen.WorkingArea.Width - 30
            If blnApplyColorTheme = True Then
                ' The theme uses images borrowed from buttons on the attendance register form
                ' instead of loading its own.
                Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
                MakeSheetTransparent(sprApprovalList)
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                GroupBox2.BackColor = Color.Transparent
                GroupBox1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnLeaveHistory.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnCustomize.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butOk.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnSandMessage.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnMessageCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            strDeductorName = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            strFY = frmOrganisationIndex.cboFinancialYear.Text
            lblFY.Text = "F.Y." & strFY

            ' Columns 10 and 11 are given a 24-hour time cell type only when that setting is on;
            ' otherwise they keep the designer's format.
            If blnUse24HrsFormat Then
                Dim objDeductorTime As New DateTimeCellType
                objDeductorTime.DateTimeFormat = DateTimeFormat.UserDefined
                objDeductorTime.UserDefinedFormat = "HH:mm:ss"
                sprApprovalList_Sheet1.Columns(10).CellType = objDeductorTime
                sprApprovalList_Sheet1.Columns(11).CellType = objDeductorTime
            End If

            ' "ALL" is added before any database rows so it is always index 0, which is the entry
            ' selected later in Load.
            cboBranch.Items.Add("ALL")
            cboDepartment.Items.Add("ALL")
            Select Case frmOrganisationIndex.cboOfficeType.Text
                Case "Head Office"
                    StrSql = "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
                    ' Users other than ADMIN (matched case-insensitively) see only the branches
                    ' granted to them, with @UserName bound to the upper-cased login name.
                    If UCase(strLoginUserName) <> "ADMIN" Then StrSql = StrSql & " And BranchName In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    StrSql = StrSql & " And BranchName Is Not Null and BranchName <>'' Order By BranchName"

                Case "Branch Office"
                    StrSql = "Select DIstinct BranchName From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                    If UCase(strLoginUserName) <> "ADMIN" Then StrSql = StrSql & " And BranchName In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    StrSql = StrSql & " And BranchName Is Not Null and BranchName <>'' Order By BranchName"

                Case Else
                    ' Any other office type skips the branch query, so the branch filter holds
                    ' only "ALL".
                    StrSql = Nothing
            End Select
            ' In VB, a Nothing string equals "", so this check is true whenever a branch query was
            ' built.
            If StrSql <> Nothing Then
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
                sqlCmdTPForms.CommandTimeout = 0
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.HasRows Then
                    While sqlReaderTPForms.Read
                        cboBranch.Items.Add(sqlReaderTPForms(0))
                    End While
                End If
                sqlReaderTPForms.Close()
                sqlCmdTPForms = Nothing
            End If

            StrSql = "Select Distinct Departmentname From [Employee Department Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
            " Departmentname Is Not Null And Departmentname <> ' '"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                While sqlReaderTPForms.Read
                    cboDepartment.Items.Add(sqlReaderTPForms(0))
                End While
            End If
            sqlReaderTPForms.Close()
            '******* Get Request Type
            Dim lstReqTight As New ListBox
            Dim Cell_REqType As New ComboBoxCellType
            ' Only attendance codes marked for request become the choices in the request-type
            ' column (column 5); a null code is listed as an empty entry.
            StrSql = "Select AttCodeID,AttCodeType,AttCode,AttCodeColor From [AttendanceCode] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
            " MarkForRequest=1 And AttCodeID Is Not Null And AttCodeID <> 0"
            CheckDatabaseConnection()

            adReqType = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adReqType.Fill(dsReqType, "ReqType")
            If dsReqType.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To dsReqType.Tables(0).Rows.Count - 1
                    lstReqTight.Items.Add(IIf(IsDBNull(dsReqType.Tables(0).Rows(i).Item("AttCode")), "", dsReqType.Tables(0).Rows(i).Item("AttCode")))
                Next
            End If
            Cell_REqType.ListControl = lstReqTight
            sprApprovalList_Sheet1.Columns(5).CellType = Cell_REqType

            '********** Get Employee Name *******************
            Dim lstEMP_NAME As New ListBox
            Dim Cell_EMP_NAME As New ComboBoxCellType
            StrSql = "Select EmployeeId,(FirstName+' '+Isnull(MiddleName,'')+' '+Isnull(LastName,'')) as Name,EmpID From [EmployeeInfo] Where " & _
            " DeductorId=" & intDeductorId.ToString & " "
            ' varRUSDA narrows the employees: Show_R keeps ERUA=1 or null, Show_U keeps ERUA=0,
            ' and any other value adds no filter.
            Select Case frmOrganisationIndex.varRUSDA
                Case frmOrganisationIndex.RUSDA.Show_R
                    StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                Case frmOrganisationIndex.RUSDA.Show_U
                    StrSql = StrSql & " And ERUA=0"
            End Select
            ' The branch restriction applies to non-ADMIN users only, and not when the office type
            ' at index 2 is selected.
            If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                StrSql = StrSql & " And Branch In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
            End If
            StrSql = StrSql & " Order By FirstName"
            CheckDatabaseConnection()
            adEmployee = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adEmployee.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
            adEmployee.Fill(dsEmployee, "Employee")
            If dsEmployee.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To dsEmployee.Tables(0).Rows.Count - 1
                    ' Employees whose combined name is null or empty are left out of the
                    ' employee-name column (column 4).
                    If IIf(IsDBNull(dsEmployee.Tables(0).Rows(i).Item("Name")), "", dsEmployee.Tables(0).Rows(i).Item("Name")) <> "" Then
                        strName = dsEmployee.Tables(0).Rows(i).Item("Name").ToString.Trim
                        lstEMP_NAME.Items.Add(strName)
                    End If
                Next
            End If
            Cell_EMP_NAME.ListControl = lstEMP_NAME
            sprApprovalList_Sheet1.Columns(4).CellType = Cell_EMP_NAME
            ' Both date boxes start at today in dd/MM/yyyy format, so the first listing covers a
            ' single day.
            mskFromdate.Text = Format(Today(), "dd/MM/yyyy")
            mskToDate.Text = Format(Today(), "dd/MM/yyyy")
            cboBranch.SelectedIndex = 0
            ' blnLoaded is False while the branch index is set and True while the department and
            ' status indexes are set. The Finally block sets it back to False.
            blnLoaded = True
            cboDepartment.SelectedIndex = 0
            cboStatus.SelectedIndex = 0
            If blnReadOnly And Not blnAdminLevel Then
                lblReadOnly.Text = "Read Only"
                lblReadOnly.Visible = True
            End If

            ' The file holds comma-separated column indexes, for example "4,7", which hides
            ' columns 4 and 7. Only columns 3 and higher are checked, so columns 0 to 2 always
            ' stay visible.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Request Structure.txt") = True Then
                Dim strData As String = Trim(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Request Structure.txt"))
                ' The split list is kept in strHiddentColumn, so other code can read which columns
                ' are hidden.
                strHiddentColumn = Split(strData, ",")
                ' An empty file, as saved with no column hidden, hides nothing.
                If Trim(strData) <> "" Then
                    For i = 3 To sprApprovalList_Sheet1.ColumnCount - 1
                        If Array.LastIndexOf(strHiddentColumn, CStr(i)) >= 0 Then sprApprovalList_Sheet1.Columns(i).Visible = False
                    Next
                End If

            End If

            LoadMonthCombo()

        Catch ex As Exception
            ' Any failure during load is logged, and the form still opens with whatever was filled
            ' before the error.
            LogError(ex.Message, "frmRequestApproval_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closes the reader if an exception left it open, so the shared reader is not left
            ' open for the next query.
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            blnLoaded = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
