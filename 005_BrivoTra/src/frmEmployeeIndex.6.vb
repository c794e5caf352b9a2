' Fills the employee list view for the selected organisation and financial year, then shows a
' count and the most recently entered employee. LoadEmployeeList checks permission for non-admin
' users, builds one SQL string from a base query joined to work-status colours, and appends
' clauses for branch, filter condition, filter value, search field, leaving status, PF, overtime
' or birthday filters and the RUSDA mode. Values typed into the form are passed as named
' parameters. Each returned row goes into the list view and into the name, EmpID and SrNo
' collections. strEntrydate and dtEntryDate are class fields that keep their values between calls,
' so the "last employee added" label is set only once while strEntrydate stays non-empty.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, the first list item is not auto-selected after a load.
    ''' </summary>
    Private blnNewEmployee As Boolean
    ''' <summary>
    ''' Holds the latest entry date as dd/MM/yyyy once the last-employee label has been set; a
    ''' non-empty value stops later loads from setting the label again.
    ''' </summary>
    Private strEntrydate As String
    ''' <summary>
    ''' Compared to "ADMIN" without regard to case; any other value makes LoadEmployeeList require
    ''' an Employee row in the permissions table.
    ''' </summary>
    Public strAccessUserLevel As String
    ''' <summary>
    ''' Set to PermissionStatus.Deny when a non-admin user has no Employee permission row.
    ''' </summary>
    Private intEmployeeAcessStatus As Integer
    ''' <summary>
    ''' Running maximum of EntryDate across loaded rows; it starts at the Date default, so the first
    ''' row with an entry date replaces it.
    ''' </summary>
    Private dtEntryDate As Date

    ''' <summary>
    ''' Items are built positionally: MarkForSMS, a blank, EmployeeId, DeductorId, name, WorkStatus,
    ''' CellNo, SrNo, Branch, Department, Designation, Class.
    ''' </summary>
    Friend WithEvents lstAssesseeDisplay As Windows.Forms.ListView

    ''' <summary>
    ''' Produces the list by concatenating clauses onto one SELECT, filling a DataTable through a
    ''' parameterised adapter and copying each row into the list view.
    ''' </summary>
    Private Sub LoadEmployeeList()
        '23 Mar 2010
        Dim intItemCount As Long
        Dim i As Integer
        Dim strSqlstringNew As String
        Dim drEmployeeInfo As DataRow
        Dim daEmployeeInfo As SqlDataAdapter
        Dim dtEmployeeInfo As DataTable
        Dim strLastEmployee As String
        ' Any error jumps to NoEmployeeData, which logs it and resumes at FinalisePrc, so the
        ' cursor is restored and the search box is cleared on failure too.
        On Error GoTo NoEmployeeData
        Me.Cursor = Cursors.WaitCursor
        strLastEmployee = ""
        '20 Jun 2013
        lstAssesseeDisplay.Clear()
        If UCase(strAccessUserLevel) <> "ADMIN" Then
            ' A non-admin user needs a permission row whose Securables equals the Employee enum
            ' value; without it the method leaves with an empty list and no columns.
            If Permissions.Tables(0).Select("Securables=" & Convert.ToInt64(PermittedEntities.Employee).ToString & "").Length = 0 Then
                intEmployeeAcessStatus = PermissionStatus.Deny
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        ' Filter condition 6 filters by work status inside the join itself, so its SQL differs
        ' from the base query used by every other condition.
        Select Case cboFlterCondition.SelectedIndex
            Case 6
                Select Case cboFliterOn.SelectedIndex
                    Case -1, 0
                        ' With no work-status value chosen, the outer join lists every employee
                        ' and attaches a status and colour where one exists; column 3 of the
                        ' company item is the assessee number, and Fy is the first four characters
                        ' of strFY, for example "2020-21" gives "2020".
                        strSqlstringNew = "Select A.DeductorId,A.EmployeeId,A.FirstName,A.MiddleName,A.LastName,A.MarkForSMS,A.SrNo,A.EmpID,A.CellNo,A.Branch,A.Department,A.Designation,A.EntryDate,A.Class,B.WorkStatus, B.Color " _
                                & " From [EmployeeInfo]  A" _
                                & " LEFT OUTER JOIN (Select EmployeeId,WorkStatus,Y.* From [Work Status Info] INNER JOIN (Select X.Color,X.Status " _
                                & " From [Working Status] X Where X.DedeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString & " And X.DeducteeStatus=0)Y " _
                                & " On WorkStatus=Y.Status Where  DeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString & " And Fy='" & Strings.Left(strFY, 4) & "') B " _
                                & " On A.EmployeeId=B.EmployeeID Where A.DeductorId=" & intDeductorId.ToString

                    Case Else
                        ' With a work-status value chosen, the inner join keeps only employees
                        ' whose status for that year equals @WorkStatus.
                        strSqlstringNew = "Select  A.DeductorId,A.EmployeeId,A.FirstName,A.MiddleName,A.LastName,A.MarkForSMS,A.EmpID,A.SrNo,A.CellNo,A.Branch,A.Department,A.Designation,A.EntryDate,A.Class,B.WorkStatus,B.Color " _
                                & " From [EmployeeInfo] A" _
                                & " INNER JOIN (Select EmployeeID,WorkStatus,Y.Color From [Work Status Info] INNER JOIN " _
                                & " (Select X.Color,X.Status From [Working Status] X Where X.DedeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString & " And X.DeducteeStatus=0) Y " _
                                & " On WorkStatus=Y.Status Where DeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString & " " _
                                & " And  Fy ='" & Strings.Left(strFY, 4) & "' And WorkStatus=@WorkStatus) B On A.EmployeeId=B.EmployeeID Where A.DeductorId=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(0).ToString
                End Select
            Case Else
                ' Default query: the left outer join keeps employees that have no status row,
                ' leaving WorkStatus and Color null.
                strSqlstringNew = "Select A.DeductorId,A.EmployeeId,A.FirstName,A.MiddleName,A.LastName,A.MarkForSMS,A.EmpID,A.CellNo,A.SrNo,A.Branch,A.Department,A.Designation,A.EntryDate,A.Class,B.WorkStatus ,B.Color " _
                                & " From [EmployeeInfo]  A Left Outer Join " _
                                & "(Select EmployeeId,WorkStatus,Y.Color From [Work Status Info] Inner JOIN " _
                                & " (Select X.Color,X.Status From [Working Status] X Where X.DedeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString & "  And X.DeducteeStatus=0) Y " _
                                & "On WorkStatus=Y.Status Where DeductorAssesseeNo=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(3).ToString & " And Fy='" & Strings.Left(strFY, 4) & "') B " _
                                & " On A.EmployeeId=B.EmployeeID Where A.DeductorId=" & cboCompanyList.Items(cboCompanyList.SelectedIndex)(0).ToString

        End Select
        ' Branch index -1 or 0 means all branches. A non-admin login is then limited to branches
        ' listed for it in UserBranchPermission, unless organisation office type index 2 is
        ' selected; otherwise one branch is matched case-insensitively.
        Select Case cboSearchBranch.SelectedIndex
            Case -1, 0
                If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                    strSqlstringNew = strSqlstringNew & " And A.Branch In (Select Branchpermitted From [UserBranchPermission] Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & ")"
                Else
                    strSqlstringNew = strSqlstringNew
                End If
            Case Else
                strSqlstringNew = strSqlstringNew & " And Upper(A.Branch)=@Branch"
        End Select
        ' With no filter value selected nothing is added. Otherwise the condition index picks the
        ' column compared in upper case, and indices with no case here add no column clause.
        Select Case cboFliterOn.SelectedIndex
            Case -1, 0
                strSqlstringNew = strSqlstringNew
            Case Else
                Select Case cboFlterCondition.SelectedIndex
                    Case 0
                        strSqlstringNew = strSqlstringNew & " And Upper(A.WorkingAT)=@FilterOn"
                    Case 1
                        strSqlstringNew = strSqlstringNew & " And Upper(A.[Group])=@FilterOn"
                    Case 2
                        strSqlstringNew = strSqlstringNew & " And Upper(A.Class)=@FilterOn"
                    Case 3
                        strSqlstringNew = strSqlstringNew & " And Upper(A.Department)=@FilterOn"
                    Case 4
                        strSqlstringNew = strSqlstringNew & " And Upper(A.Designation)=@FilterOn"
                    Case 5
                        strSqlstringNew = strSqlstringNew & " And Upper(A.EmployementType)=@FilterOn"
                    Case 11
                        strSqlstringNew = strSqlstringNew & " And Upper(A.Sex)=@FilterOn"
                End Select
        End Select


        ' The search applies only when the text is non-blank after trimming; the name searches are
        ' prefix matches, so "ra" becomes "RA" and matches "RAVI".
        If Trim(txtSearch.Text) <> "" Then
            Select Case cboSearchBy.SelectedIndex
                Case 0
                    strSqlstringNew = strSqlstringNew & " And (Upper(A.FirstName) Like @SearchUpper + '%' Or Upper(A.MiddleName) Like @SearchUpper + '%' Or Upper(A.LastName) Like @SearchUpper + '%')"
                Case 1
                    strSqlstringNew = strSqlstringNew & " And Upper(A.FirstName) Like @SearchUpper + '%'"
                Case 2
                    strSqlstringNew = strSqlstringNew & " And Upper(A.MiddleName) Like @SearchUpper + '%'"
                Case 3
                    strSqlstringNew = strSqlstringNew & " And Upper(A.LastName) Like @SearchUpper + '%'"
                Case 4
                    strSqlstringNew = strSqlstringNew & " And Upper(A.PAN)=@SearchUpper"
                Case 5
                    ' Date, phone and ID searches compare the raw text exactly, so the typed
                    ' format must match how the value is stored.
                    strSqlstringNew = strSqlstringNew & " And A.DOB=@Search"
                Case 6
                    strSqlstringNew = strSqlstringNew & " And A.JoinDate=@Search"
                Case 7
                    strSqlstringNew = strSqlstringNew & " And A.LeavingDate=@Search"
                Case 8
                    ' @RetirementAge is the first two characters of the search text, so "58 yrs"
                    ' searches for "58".
                    strSqlstringNew = strSqlstringNew & " And A.RetirementAge=@RetirementAge"
                Case 9
                    strSqlstringNew = strSqlstringNew & " And Upper(A.City)=@SearchUpper"
                Case 10
                    strSqlstringNew = strSqlstringNew & " And A.CellNo=@Search"
                Case 11
                    strSqlstringNew = strSqlstringNew & " And A.PhoneNo=@Search"
                Case 12
                    strSqlstringNew = strSqlstringNew & " And A.EmpID=@Search"
            End Select
        End If

        ' Condition 7 lists only employees who have left; every other condition lists only current
        ' ones. An empty string or the blank mask "  /  /    " counts as no leaving date.
        If cboFlterCondition.SelectedIndex = 7 Then
            strSqlstringNew = strSqlstringNew & " And (A.LeavingDate Is Not Null And A.LeavingDate <> '' And A.LeavingDate<>'  /  /    ')"
        Else
            strSqlstringNew = strSqlstringNew & " And (A.LeavingDate Is Null Or A.LeavingDate = '' Or A.LeavingDate='  /  /    ')"
        End If

        '28 May 2010
        If cboFlterCondition.SelectedIndex = 8 Then
            ' Conditions 8 and 9 keep employees with and without PF applicable, and 10 keeps those
            ' with overtime records; the ElseIf order means these win if the last index is also 8,
            ' 9 or 10.
            strSqlstringNew = strSqlstringNew & " And A.EmployeeID In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And PFApplicable =1 )"
        ElseIf cboFlterCondition.SelectedIndex = 9 Then 'Not Applicable PF
            strSqlstringNew = strSqlstringNew & " And A.EmployeeID Not In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And PFApplicable =1 )"
        ElseIf cboFlterCondition.SelectedIndex = 10 Then
            strSqlstringNew = strSqlstringNew & " And A.EmployeeID In (Select  Distinct EmployeeID From [Employee Overtime Details] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And EmployeeID Is Not Null And FY Is Not Null )"
        ElseIf (cboFlterCondition.SelectedIndex = cboFlterCondition.Items.Count - 1) Then
            ' The birthday filter treats DOB as dd/MM/yyyy text: characters 1-2 give the day and
            ' 4-5 the month, so on 7 March it matches "07" and "03".
            strSqlstringNew = strSqlstringNew & " And (A.DOB Is Not Null And Left(A.DOB,2)='" & Format(Today, "dd").ToString & "' And Substring(A.DOB,4,2)='" & Format(Today, "MM").ToString & "')"
        End If
        '11 Nov 2020
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                strSqlstringNew = strSqlstringNew & " And (A.ERUA=1 Or A.ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                strSqlstringNew = strSqlstringNew & " And A.ERUA=0"
        End Select
        ' The SQL sorts by name, but the list view's ascending Sorting orders items by their text,
        ' which is the MarkForSMS value.
        strSqlstringNew = strSqlstringNew & " Order By A.FirstName ,A.MiddleName ,A.LastName "


        CheckDatabaseConnection()

        daEmployeeInfo = New SqlDataAdapter(strSqlstringNew, cnTpForms)
        ' All seven parameters are added on every load so that whatever clauses were appended find
        ' theirs. @WorkStatus keeps the typed case, while the others are upper-cased to match the
        ' Upper() comparisons.
        daEmployeeInfo.SelectCommand.Parameters.AddWithValue("@WorkStatus", cboFliterOn.Text)
        daEmployeeInfo.SelectCommand.Parameters.AddWithValue("@FilterOn", UCase(cboFliterOn.Text))
        daEmployeeInfo.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
        daEmployeeInfo.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboSearchBranch.Text))
        daEmployeeInfo.SelectCommand.Parameters.AddWithValue("@Search", txtSearch.Text)
        daEmployeeInfo.SelectCommand.Parameters.AddWithValue("@SearchUpper", UCase(txtSearch.Text))
        daEmployeeInfo.SelectCommand.Parameters.AddWithValue("@RetirementAge", Strings.Left(txtSearch.Text, 2))
        dtEmployeeInfo = New DataTable
        daEmployeeInfo.Fill(dtEmployeeInfo)
        Me.lstAssesseeDisplay.View = View.Details
        lstAssesseeDisplay.FullRowSelect = True
        lstAssesseeDisplay.Sorting = SortOrder.Ascending
        lstAssesseeDisplay.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' Only Name is visible at width 300; the other columns have zero width and carry row data.
        lstAssesseeDisplay.Columns.Add("Mark for Call", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("Mark for SMS", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("ID No", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("DeductorID", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("Name", 300, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("WorkStatus", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("CellNo", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("Sr.No", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("Branch", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("Department", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("Designation", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("Class", 0, HorizontalAlignment.Left)
        If dtEmployeeInfo.Rows.Count > 0 Then
            For i = 0 To dtEmployeeInfo.Rows.Count - 1
                drEmployeeInfo = dtEmployeeInfo.Rows(i)
                ' DoEvents keeps the form responsive during long loads, but it also lets other
                ' events run while the list is half-filled.
                Application.DoEvents()

                strName = drEmployeeInfo("FirstName").ToString & " " & drEmployeeInfo("MiddleName").ToString & " " & drEmployeeInfo("LastName").ToString

                strName = strName
                ' A null MarkForSMS becomes 1 and a null SrNo becomes 0; these same defaults are
                ' used for the checks and collections below.
                lstAssesseeDisplay.Items.Add(New ListViewItem(New String() {IIf(IsDBNull(drEmployeeInfo("MarkForSMS")) = True, 1, drEmployeeInfo("MarkForSMS")).ToString, "", drEmployeeInfo("EmployeeId").ToString, drEmployeeInfo("DeductorId").ToString, strName, (drEmployeeInfo("WorkStatus")).ToString, drEmployeeInfo("CellNo").ToString, IIf(IsDBNull(drEmployeeInfo("SrNo")) = True, 0, drEmployeeInfo("SrNo")).ToString, drEmployeeInfo("Branch").ToString, drEmployeeInfo("Department").ToString, drEmployeeInfo("Designation").ToString, drEmployeeInfo("Class").ToString}))
                If IIf(IsDBNull(drEmployeeInfo("MarkForSMS")) = True, 1, drEmployeeInfo("MarkForSMS")) = BusinessSMSStatus.MarkForSMS Then

                ElseIf drEmployeeInfo("Color").ToString <> "" Then

                End If
                ' These collections are only added to here and never cleared, so they gather
                ' distinct names, EmpIDs and serial numbers across reloads.
                If EmployeeAlreadyExistWithName.Contains(strName) = False Then
                    EmployeeAlreadyExistWithName.Add(strName)
                End If
                If EmployeeAlreadyExistWithID.Contains(drEmployeeInfo("EmpID").ToString) = False Then
                    EmployeeAlreadyExistWithID.Add(drEmployeeInfo("EmpID").ToString)
                End If
                If SRNoCollection.Contains(IIf(IsDBNull(drEmployeeInfo("SrNo")) = True, 0, drEmployeeInfo("SrNo"))) = False Then
                    SRNoCollection.Add(IIf(IsDBNull(drEmployeeInfo("SrNo")) = True, 0, drEmployeeInfo("SrNo")))
                End If
                ' While the label is hidden, the row with the latest EntryDate wins, and ">=" lets
                ' later rows win ties; for example, entries dated 1 and 5 April leave the 5 April
                ' employee, shown as "name - EmpID" when EmpID is not empty.
                If lblLastEmployeeAdded.Visible = False And drEmployeeInfo("EntryDate") >= dtEntryDate Then
                    strLastEmployee = strName
                    If drEmployeeInfo("EmpID").ToString <> "" Then
                        strLastEmployee = strName & " - " & drEmployeeInfo("EmpID").ToString
                    End If
                    dtEntryDate = drEmployeeInfo("EntryDate")
                End If
                intItemCount = intItemCount + 1
            Next
        Else
            ' The placeholder row is not counted, so the label then reads "0 Employee(s)".
            lstAssesseeDisplay.Items.Add(New ListViewItem(New String() {"", "", "", "", "<No entries found for selected criteria>", ""}))
        End If
        lblEmployeeCount.Text = intItemCount.ToString & " Employee(s)"
        ' The label is set only on the first load that finds a last employee; storing the date in
        ' strEntrydate blocks later updates.
        If strEntrydate = "" And strLastEmployee <> "" Then
            lblLastEmployeeAdded.Text = "Last Employee Added - " & strLastEmployee
            lblLastEmployeeAdded.Visible = True
            strEntrydate = Format(dtEntryDate, "dd/MM/yyyy").ToString
        End If
        If lstAssesseeDisplay.Items.Count > 0 And blnNewEmployee = False Then
            ' This also selects the placeholder row when nothing was found.
            lstAssesseeDisplay.Items(0).Selected = True
        End If
FinalisePrc:

        ' Runs after both success and error; clearing txtSearch means the next reload has no
        ' search filter unless text is typed again.
        StrSql = Nothing
        Me.Cursor = Cursors.Default
        txtSearch.Text = ""
        Exit Sub

NoEmployeeData:
        LogError(Err.Description, "LoadEmployeeList", True)
        ' Resume clears the error state and continues at FinalisePrc so the shared cleanup runs.
        Resume FinalisePrc
    End Sub

End Class
