' Builds a filtered organisation query over DeductorInfo from the search controls and the login
' user, then fills the organisation list view, the head-office combo, the comma-separated
' strOrganisationCollection and the distinct group, city and TDS circle combos from the result.
' Two loaders do this, one buffering rows with a data adapter and one streaming them through the
' shared reader. A matching COUNT statement is built clause by clause beside the SELECT, so that
' in Show_U mode the loader can decide which OURA rows to show. Both loaders share form-level
' state (StrSql, strName, sqlCmdTPForms, cnTpForms) and call CheckDatabaseConnection before each
' database round trip.
Option Strict Off
Imports System.Data
Imports System.Data.SqlClient
Imports TaxPro

Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the organisation list from the current filter controls by buffering all rows with a
    ''' data adapter before any control is touched; it clears txtSearch when done, so each search
    ''' text is used for one load only.
    ''' </summary>
    Private Sub LoadCompanyList()
        On Error GoTo PROC_ERR

        Dim lngCount As Long
        Dim dtrOrg As DataRow
        Dim lngAssesseeCount As Integer
        Dim dttOrg As New DataTable
        Dim strSqlCountStatement As String

        ' The wait cursor stays on until PROC_EXIT restores it, on success and on error alike.
        Me.Cursor = Cursors.WaitCursor

        Me.lstAssesseeDisplay.Clear()

        ' Rebuilt from empty on each call so it holds only the AssesseeNo values of the rows
        ' loaded now.
        strOrganisationCollection = ""

        ' This table becomes the head-office combo's data source, with ID holding DeductorId and
        ' OrgName holding the joined display name.
        dttOrg.Columns.AddRange(New DataColumn() {New DataColumn("ID", Type.GetType("System.Int64")), _
                                                  New DataColumn("OrgName", Type.GetType("System.String"))})

        ' Every filter clause below is appended to both statements in the same form, so the count
        ' is taken over the same rows the list could show, limited to OURA = 0.
        strSqlCountStatement = "Select Count(*) From [DeductorInfo] Where DeductorID Is Not Null And DeductorId <> 0 And OURA=0"

        StrSql = "Select DeductorId,FirstName,MiddleName,LastName,AssesseeNo,[Group],City,TDSCircle From [DeductorInfo] Where DeductorId Is Not Null And DeductorId <> 0 "

        ' Any text other than "(ALL)" filters by prefix on the upper-cased group; for example
        ' "north" becomes @Group "NORTH", which matches a group stored as "Northern".
        Select Case cboSEarchGroup.Text
            Case "(ALL)"
            Case Else
                StrSql = StrSql & " And Upper([Group]) Like @Group + '%'"
                strSqlCountStatement = strSqlCountStatement & " And Upper([Group]) Like @Group + '%'"
        End Select

        ' The office-type index is one above the stored OfficeStatus: index 1 gives 0, 2 gives 1
        ' and 3 gives 2, while -1 (nothing chosen) and 0 add no filter.
        Select Case cboSearchOfficeType.SelectedIndex
            Case -1, 0
            Case 1
                'Head Office
                StrSql = StrSql & " And OfficeStatus = 0 "
                strSqlCountStatement = strSqlCountStatement & " And OfficeStatus = 0 "
            Case 2
                'Branch Office
                StrSql = StrSql & " And OfficeStatus = 1 "
                strSqlCountStatement = strSqlCountStatement & " And OfficeStatus = 1 "
            Case 3
                'Other Office 
                StrSql = StrSql & " And OfficeStatus = 2 "
                strSqlCountStatement = strSqlCountStatement & " And OfficeStatus = 2 "
        End Select

        ' The search clause is added only when the box holds more than blanks, but @Search is
        ' filled from the untrimmed text, so leading or trailing spaces take part in the match.
        If Trim(Me.txtSearch.Text) <> "" Then
            Select Case cboSearchBy.SelectedIndex
                ' Name and TDS circle searches match by prefix; code, PAN, TAN, city and district
                ' need an exact match after both sides are upper-cased, and an index outside 0 to
                ' 6 adds no clause.
                Case 0 'Search by Partner's/ Proprietor's Name
                    StrSql = StrSql & " And (Upper(FirstName) Like @Search + '%' OR Upper(MiddleName) Like @Search + '%' OR Upper(LastName) Like @Search + '%') "
                    strSqlCountStatement = strSqlCountStatement & " And (Upper(FirstName) Like @Search + '%' OR Upper(MiddleName) Like @Search + '%' OR Upper(LastName) Like @Search + '%') "
                Case 1 'Search by Deductor Code
                    StrSql = StrSql & " And Upper(DeductorCode)=@Search"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(DeductorCode)=@Search"
                Case 2 'Search by PAN
                    StrSql = StrSql & " And Upper(PAN)=@Search"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(PAN)=@Search"
                Case 3 'Search by TAN
                    StrSql = StrSql & " And Upper(TAN)=@Search"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(TAN)=@Search"
                Case 4 'Search by TDSCircle
                    StrSql = StrSql & " And Upper(TDSCircle) Like @Search + '%'"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(TDSCircle) Like @Search + '%'"
                Case 5 'Search By City
                    StrSql = StrSql & " And Upper(City)=@Search"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(City)=@Search"
                Case 6 'Search By District
                    StrSql = StrSql & " And Upper(District)=@Search"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(District)=@Search"
            End Select
        End If

        'check access 
        If UCase(strLoginUserName) = "ADMIN" Then
            'User has access to all organisations
            StrSql = StrSql
        Else
            'If the user is a Partner or Proprietor of the Firm himself, then disregard the user permissions, as the user becomes the Admin and has access to all Organisations
            StrSql = StrSql & " And AssesseeNo In (Select Distinct DeductorAssesseeNo From [User Permissions] Where Upper(UserID)=@UserID)"
            ' Users other than ADMIN (any letter case) see only organisations whose AssesseeNo is
            ' listed for their upper-cased UserID in [User Permissions].
            strSqlCountStatement = strSqlCountStatement & " And AssesseeNo In (Select Distinct DeductorAssesseeNo From [User Permissions] Where Upper(UserID)=@UserID)"
        End If

        ' Show_R always lists rows with OURA 1 or null; Show_U lists the OURA = 0 rows when the
        ' count finds any and falls back to OURA 1 or null when it finds none; any other mode adds
        ' no OURA clause.
        Select Case varRUSDA
            Case RUSDA.Show_R
                StrSql = StrSql & " And (OURA = 1 Or OURA Is Null)"
            Case RUSDA.Show_U
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(strSqlCountStatement, cnTpForms)
                ' A CommandTimeout of zero lets the count run without a time limit.
                sqlCmdTPForms.CommandTimeout = 0
                ' All three parameters are supplied whichever clauses were appended, so each @
                ' name that appears in the statement has a value.
                sqlCmdTPForms.Parameters.AddWithValue("@Group", UCase(Me.cboSEarchGroup.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@Search", UCase(txtSearch.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@UserID", UCase(strLoginUserName))
                ' A DBNull count is taken as zero; for example 3 matching OURA = 0 rows give the "
                ' And OURA = 0 " branch, while 0 gives the OURA 1 or null branch.
                If IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar) = 0 Then
                    sqlCmdTPForms = Nothing
                    StrSql = StrSql & " And (OURA = 1 Or OURA Is Null)"
                Else
                    sqlCmdTPForms = Nothing
                    StrSql = StrSql & " And  OURA = 0 "
                End If
        End Select

        ' Ordering by the three name parts keeps the list alphabetical by the joined display name.
        StrSql = StrSql & " Order By FirstName,MiddleName,LastName"

        CheckDatabaseConnection()
        ' The same three parameters are bound here as on the count command, because the SELECT
        ' carries the same clauses.
        Dim daOrg As New SqlDataAdapter(StrSql, cnTpForms)
        daOrg.SelectCommand.Parameters.AddWithValue("@Group", UCase(Me.cboSEarchGroup.Text))
        daOrg.SelectCommand.Parameters.AddWithValue("@Search", UCase(txtSearch.Text))
        daOrg.SelectCommand.Parameters.AddWithValue("@UserID", UCase(strLoginUserName))
        Dim stOrg As New DataTable

        ' Fill opens and closes the connection as needed and loads every row before the list view
        ' is rebuilt.
        daOrg.Fill(stOrg)

        ' Clear drops columns as well as items, so the four columns are recreated on each load.
        lstAssesseeDisplay.Clear()
        lstAssesseeDisplay.View = View.Details
        lstAssesseeDisplay.FullRowSelect = True
        lstAssesseeDisplay.HeaderStyle = ColumnHeaderStyle.Nonclickable

        ' ID, AssesseeNo and SrNo have zero width, so only Name is visible; the hidden values stay
        ' in the item's subitems at positions 0, 2 and 3.
        lstAssesseeDisplay.Columns.Add("ID", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("Name", 300, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("AssesseeNo", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("SrNo", 0, HorizontalAlignment.Left)

        ' With no rows one placeholder item is shown instead, and the count label reads 0.
        If stOrg.Rows.Count > 0 Then
            For lngAssesseeCount = 0 To stOrg.Rows.Count - 1
                dtrOrg = stOrg.Rows(lngAssesseeCount)
                ' Parts are joined with single spaces and only the ends are trimmed, so parts "A",
                ' "" and "B" give "A  B" with two inner spaces.
                strName = dtrOrg.Item("FirstName").ToString()
                strName = strName & Space(1) & dtrOrg.Item("MiddleName").ToString()
                strName = strName & Space(1) & dtrOrg.Item("LastName").ToString()
                strName = Trim(strName)
                strName = strName
                ' The subitem order here must match the column order set up above.
                lstAssesseeDisplay.Items.Add(New ListViewItem(New String() {dtrOrg.Item("DeductorID").ToString, strName, dtrOrg.Item("AssesseeNo").ToString, ""}))
                Dim dtrNewOrganisationRow As DataRow = dttOrg.NewRow()
                dtrNewOrganisationRow(0) = dtrOrg.Item("DeductorID")
                dtrNewOrganisationRow(1) = strName

                'To Load Into dataset
                dttOrg.Rows.Add(dtrNewOrganisationRow)

                ' Values are joined with commas and no spaces, for example "101,102,105", with no
                ' separator before the first.
                If strOrganisationCollection = "" Then
                    strOrganisationCollection = dtrOrg.Item("AssesseeNo").ToString
                Else
                    strOrganisationCollection = strOrganisationCollection & "," & dtrOrg.Item("AssesseeNo").ToString
                End If

                'Load Group into Group Combo
                If dtrOrg.Item("Group").ToString <> "" Then
                    ' Groups are added to both group combos only when missing from the search
                    ' combo, which keeps the two lists the same length; none of these combos is
                    ' cleared here, so values build up across reloads without duplicates.
                    If Not Me.cboSEarchGroup.Items.Contains(dtrOrg.Item("Group")) Then
                        Me.cboSEarchGroup.Items.Add(dtrOrg.Item("Group"))
                        Me.cboAssesseeGroup.Items.Add(dtrOrg.Item("Group"))
                    End If
                End If

                'Load City into City Combo
                If dtrOrg.Item("City").ToString <> "" Then
                    If Not Me.cboCity.Items.Contains(dtrOrg.Item("City")) Then
                        Me.cboCity.Items.Add(dtrOrg.Item("City"))
                    End If
                End If

                'Load Ward into Ward Combo
                If dtrOrg.Item("TDSCircle").ToString <> "" Then
                    If Not Me.cboWard.Items.Contains(dtrOrg.Item("TDSCircle")) Then
                        Me.cboWard.Items.Add(dtrOrg.Item("TDSCircle"))
                    End If
                End If

                ' Counts real rows only, so the placeholder row never adds to the total.
                lngCount += 1
            Next
        Else
            lstAssesseeDisplay.Items.Add(New ListViewItem(New String() {"", "<No Entries Found for Selected Criteria.>", "", ""}))
        End If

        ' The label shows the count first, for example "12 No.of Organisation(s)".
        Me.lblTotalListNo.Text = lngCount.ToString & " No.of Organisation(s)"

        ' DisplayMember is set to "OrgName", the second column, so the combo shows names while
        ' each item holds the whole row with its ID.
        cboHeadOfficeList.DataSource = dttOrg
        cboHeadOfficeList.DisplayMember = dttOrg.Columns(1).ColumnName

        ' The first item is selected unless a new deductor is being entered; when no rows matched,
        ' that first item is the placeholder.
        If lstAssesseeDisplay.Items.Count > 0 And blnNewDeductor = False Then
            lstAssesseeDisplay.Items(0).Selected = True
        End If

' Reached on success and, through Resume, after an error, so this cleanup always runs.
PROC_EXIT:
        StrSql = Nothing
        ' Clearing the search box here means a reload triggered later starts without a search
        ' filter.
        Me.txtSearch.Text = ""
        Me.Cursor = Cursors.Default
        Exit Sub

' Logs the error text under the method name, then resumes at PROC_EXIT so the cursor and search
' box are reset.
PROC_ERR:
        LogError(Err.Description, "LoadCompanyList", True)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Sets the row height of a details-view list by giving it a small image list whose images are
    ''' 1 pixel wide and the given height, since the list grows each row to fit its small images.
    ''' </summary>
    Private Sub SetHeight(ByVal listView As ListView, ByVal height As Integer)
        Dim imgList As New ImageList
        imgList.ImageSize = New Size(1, height)
        listView.SmallImageList = imgList
    End Sub

    ''' <summary>
    ''' Does the same load as LoadCompanyList but streams rows from the shared reader field, keeping
    ''' the form disabled and painting it with DoEvents while reading.
    ''' </summary>
    Private Sub LoadCompanyListOld()
        On Error GoTo PROC_ERR

        Dim lngCount As Long
        Dim dttOrg As New DataTable
        Dim strSqlCountStatement As String

        Me.Cursor = Cursors.WaitCursor

        Me.lstAssesseeDisplay.Clear()

        strOrganisationCollection = ""

        dttOrg.Columns.AddRange(New DataColumn() {New DataColumn("ID", Type.GetType("System.Int64")), _
                                                  New DataColumn("OrgName", Type.GetType("System.String"))})

        ' The count statement and the SELECT receive the same filter clauses here, as in
        ' LoadCompanyList.
        strSqlCountStatement = "Select Count(*) From [DeductorInfo] Where DeductorID Is Not Null And DeductorId <> 0 And OURA=0"

        StrSql = "Select DeductorId,FirstName,MiddleName,LastName,AssesseeNo,[Group],City,TDSCircle From [DeductorInfo] Where DeductorId Is Not Null And DeductorId <> 0 "

        Select Case cboSEarchGroup.Text
            Case "(ALL)"
            Case Else
                StrSql = StrSql & " And Upper([Group]) Like @Group + '%'"
                strSqlCountStatement = strSqlCountStatement & " And Upper([Group]) Like @Group + '%'"
        End Select

        Select Case cboSearchOfficeType.SelectedIndex
            Case -1, 0
            Case 1
                'Head Office
                StrSql = StrSql & " And OfficeStatus = 0 "
                strSqlCountStatement = strSqlCountStatement & " And OfficeStatus = 0 "
            Case 2
                'Branch Office
                StrSql = StrSql & " And OfficeStatus = 1 "
                strSqlCountStatement = strSqlCountStatement & " And OfficeStatus = 1 "
            Case 3
                'Other Office 
                StrSql = StrSql & " And OfficeStatus = 2 "
                strSqlCountStatement = strSqlCountStatement & " And OfficeStatus = 2 "
        End Select

        If Trim(Me.txtSearch.Text) <> "" Then
            Select Case cboSearchBy.SelectedIndex
                Case 0 'Search by Partner's/ Proprietor's Name
                    StrSql = StrSql & " And (Upper(FirstName) Like @Search + '%' OR Upper(MiddleName) Like @Search + '%' OR Upper(LastName) Like @Search + '%') "
                    strSqlCountStatement = strSqlCountStatement & " And (Upper(FirstName) Like @Search + '%' OR Upper(MiddleName) Like @Search + '%' OR Upper(LastName) Like @Search + '%') "
                Case 1 'Search by Deductor Code
                    StrSql = StrSql & " And Upper(DeductorCode)=@Search"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(DeductorCode)=@Search"
                Case 2 'Search by PAN
                    StrSql = StrSql & " And Upper(PAN)=@Search"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(PAN)=@Search"
                Case 3 'Search by TAN
                    StrSql = StrSql & " And Upper(TAN)=@Search"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(TAN)=@Search"
                Case 4 'Search by TDSCircle
                    StrSql = StrSql & " And Upper(TDSCircle) Like @Search + '%'"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(TDSCircle) Like @Search + '%'"
                Case 5 'Search By City
                    StrSql = StrSql & " And Upper(City)=@Search"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(City)=@Search"
                Case 6 'Search By District
                    StrSql = StrSql & " And Upper(District)=@Search"
                    strSqlCountStatement = strSqlCountStatement & " And Upper(District)=@Search"
            End Select
        End If

        'check access 
        If UCase(strLoginUserName) = "ADMIN" Then
            'User has access to all organisations
            StrSql = StrSql
        Else
            'If the user is a Partner or Proprietor of the Firm himself, then disregard the user permissions, as the user becomes the Admin and has access to all Organisations
            StrSql = StrSql & " And AssesseeNo In (Select Distinct DeductorAssesseeNo From [User Permissions] Where Upper(UserID)=@UserID)"
            strSqlCountStatement = strSqlCountStatement & " And AssesseeNo In (Select Distinct DeductorAssesseeNo From [User Permissions] Where Upper(UserID)=@UserID)"
        End If

        ' The OURA choice follows the same rules as in LoadCompanyList.
        Select Case varRUSDA
            Case RUSDA.Show_R
                StrSql = StrSql & " And (OURA = 1 Or OURA Is Null)"
            Case RUSDA.Show_U
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(strSqlCountStatement, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.Parameters.AddWithValue("@Group", UCase(Me.cboSEarchGroup.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@Search", UCase(txtSearch.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@UserID", UCase(strLoginUserName))
                If IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar) = 0 Then
                    sqlCmdTPForms = Nothing
                    StrSql = StrSql & " And (OURA = 1 Or OURA Is Null)"
                Else
                    sqlCmdTPForms = Nothing
                    StrSql = StrSql & " And  OURA = 0 "
                End If
        End Select

        StrSql = StrSql & " Order By FirstName,MiddleName,LastName"

        CheckDatabaseConnection()
        ' The main query runs on the shared command field with no time limit and the same three
        ' parameters.
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.Parameters.AddWithValue("@Group", UCase(Me.cboSEarchGroup.Text))
        sqlCmdTPForms.Parameters.AddWithValue("@Search", UCase(txtSearch.Text))
        sqlCmdTPForms.Parameters.AddWithValue("@UserID", UCase(strLoginUserName))
        ' The reader holds the connection open until it is closed after the loop or at PROC_EXIT.
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        ' The form is disabled before rows are read so clicks pumped through DoEvents cannot reach
        ' its controls; PROC_EXIT turns it back on, also after an error.
        Me.Enabled = False

        lstAssesseeDisplay.Clear()
        lstAssesseeDisplay.View = View.Details
        lstAssesseeDisplay.FullRowSelect = True
        lstAssesseeDisplay.HeaderStyle = ColumnHeaderStyle.Nonclickable

        lstAssesseeDisplay.Columns.Add("ID", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("Name", 300, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("AssesseeNo", 0, HorizontalAlignment.Left)
        lstAssesseeDisplay.Columns.Add("SrNo", 0, HorizontalAlignment.Left)

        ' HasRows chooses between streaming the rows and showing the single placeholder item.
        If sqlReaderTPForms.HasRows Then
            While sqlReaderTPForms.Read

                ' DoEvents keeps the form painting while rows are read. The form is disabled, so
                ' user actions cannot run handlers before the loop ends.
                Application.DoEvents()

                ' The display name is built the same way as in LoadCompanyList, trimmed only at
                ' its ends.
                strName = sqlReaderTPForms("FirstName").ToString()
                strName = strName & Space(1) & sqlReaderTPForms("MiddleName").ToString()
                strName = strName & Space(1) & sqlReaderTPForms("LastName").ToString()
                strName = Trim(strName)
                strName = strName
                lstAssesseeDisplay.Items.Add(New ListViewItem(New String() {sqlReaderTPForms("DeductorID").ToString, strName, sqlReaderTPForms("AssesseeNo").ToString, ""}))
                Dim dtrNewOrganisationRow As DataRow = dttOrg.NewRow()
                dtrNewOrganisationRow(0) = sqlReaderTPForms("DeductorID")
                dtrNewOrganisationRow(1) = strName

                'To Load Into dataset
                dttOrg.Rows.Add(dtrNewOrganisationRow)

                ' AssesseeNo values are joined into the shared comma-separated list exactly as in
                ' LoadCompanyList.
                If strOrganisationCollection = "" Then
                    strOrganisationCollection = sqlReaderTPForms("AssesseeNo").ToString
                Else
                    strOrganisationCollection = strOrganisationCollection & "," & sqlReaderTPForms("AssesseeNo").ToString
                End If

                'Load Group into Group Combo
                If sqlReaderTPForms("Group").ToString <> "" Then
                    ' Duplicate groups, cities and circles are skipped with the same Contains
                    ' checks as in LoadCompanyList.
                    If Not Me.cboSEarchGroup.Items.Contains(sqlReaderTPForms("Group")) Then
                        Me.cboSEarchGroup.Items.Add(sqlReaderTPForms("Group"))
                        Me.cboAssesseeGroup.Items.Add(sqlReaderTPForms("Group"))
                    End If
                End If

                'Load City into City Combo
                If sqlReaderTPForms("City").ToString <> "" Then
                    If Not Me.cboCity.Items.Contains(sqlReaderTPForms("City")) Then
                        Me.cboCity.Items.Add(sqlReaderTPForms("City"))
                    End If
                End If

                'Load Ward into Ward Combo
                If sqlReaderTPForms("TDSCircle").ToString <> "" Then
                    If Not Me.cboWard.Items.Contains(sqlReaderTPForms("TDSCircle")) Then
                        Me.cboWard.Items.Add(sqlReaderTPForms("TDSCircle"))
                    End If
                End If

                lngCount += 1
            End While
        Else
            lstAssesseeDisplay.Items.Add(New ListViewItem(New String() {"", "<No Entries Found for Selected Criteria.>", "", ""}))
        End If

        ' Closing here, before the combo is bound, frees the connection for later commands; the
        ' close at PROC_EXIT then has no further effect.
        sqlReaderTPForms.Close()

        ' Only rows actually read are counted, so the placeholder case shows 0.
        Me.lblTotalListNo.Text = lngCount.ToString & " No.of Organisation(s)"

        ' The head-office combo is bound to the table gathered during the read loop.
        cboHeadOfficeList.DataSource = dttOrg
        cboHeadOfficeList.DisplayMember = dttOrg.Columns(1).ColumnName

        If lstAssesseeDisplay.Items.Count > 0 And blnNewDeductor = False Then
            lstAssesseeDisplay.Items(0).Selected = True
        End If

PROC_EXIT:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' On the error path the reader may still be open, so it is closed here before the form is
        ' enabled again.
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Me.Enabled = True
        Me.txtSearch.Text = ""
        Me.Cursor = Cursors.Default
        Exit Sub

' Logs the error and resumes at PROC_EXIT, which closes the reader and re-enables the form.
PROC_ERR:
        LogError(Err.Description, "LoadCompanyList", True)
        Resume PROC_EXIT
    End Sub
End Class
