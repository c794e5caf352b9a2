' Fills the list view lstAssesseeDisplay with either deductees or purchasers of the current
' organisation, chosen by frmOrganisationIndex.blnDeducteeStatus. A SQL query is built from the
' filter condition combo, the filter value combo and the search-by combo and search text, then run
' on the shared cnTpForms connection. Each row becomes a list item whose hidden columns carry the
' IDs, SMS mark, work status colour and cell number, with only Name shown. The count label is
' refreshed, and the "last added" label is filled once, from dtEntryDate and strEntrydate, which
' persist between calls. On exit the search box is cleared and the reader closed; any error is
' logged and routed through the same exit block.
Partial Public Class frmDeducteeIndex
    Inherits System.Windows.Forms.Form

    Private Sub LoadAssesseeList()

        ' Any runtime error jumps to LoadAssesseeList_Err, which logs it and resumes at
        ' LoadAssesseeList_Exit, so the cursor is still restored and the reader still closed.
        On Error GoTo LoadAssesseeList_Err

        Dim SqlSearch As String
        Dim strLastEmployeeAdded As String
        ' Starts at 0 and is incremented once per row read, so it stays 0 when the query returns
        ' nothing.
        Dim lngEmployeeCount As Long

        Me.Cursor = Cursors.WaitCursor

        intIndex = -1

        ' Only the items are cleared here; the full Clear after the query also drops the columns
        ' so they can be rebuilt.
        lstAssesseeDisplay.Items.Clear()

        ' True selects DeducteeInfo with work statuses flagged DeducteeStatus=1; false selects
        ' PurchaserInfo with DeducteeStatus=2. Both branches build the same eight-column list.
        If frmOrganisationIndex.blnDeducteeStatus Then

            ' For the Work Status condition the status filtering happens inside derived table B
            ' rather than in the outer Where; filter index 0 or -1 means no particular status was
            ' picked.
            If cboFlterCondition.Text = "Work Status" Then
                If cboFliterOn.SelectedIndex = 0 Or cboFliterOn.SelectedIndex = -1 Then
                    ' B joins this organisation's work status rows for the year (@FY is the first
                    ' four characters of strFY) to the Working Status colour rows, so a status
                    ' survives only if it has a colour entry; the LEFT JOIN keeps every deductee,
                    ' leaving WorkStatus and Color null when no match exists.
                    SqlSearch = "Select A.DeductorID,A.DeducteeID,A.Name,A.MarkForSMS,A.PAN,A.CellNo,A.EntryDate,B.WorkStatus,B.Color From [DeducteeInfo] A " & _
                        "LEFT JOIN (Select DeducteeID As WorkStatusID,WorkStatus,Y.* From [Work Status Info] INNER JOIN (Select X.Status,X.Color From [Working Status] X " & _
                        "Where X.DedeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And X.DeducteeStatus=1) Y On  WorkStatus=Y.Status Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & _
                       " And Fy=@FY) B "
                    SqlSearch = SqlSearch & " On A.DeducteeID=B.WorkStatusID Where A.DeductorID=" & intOrganisationID.ToString

                    ' Non-admin users (compared upper-cased, so "admin" counts as admin) outside
                    ' office type index 2 see only branches granted to them in
                    ' UserBranchPermission; @LoginUser is upper-cased to match Upper(UserName).
                    If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                        SqlSearch = SqlSearch + " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUser And DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & ")"
                    End If
                Else
                    ' A chosen status is matched against the upper-cased combo text through
                    ' @FilterOn, compared with Upper(WorkStatus) inside B.
                    SqlSearch = "Select A.DeductorID,A.DeducteeID,A.Name,A.MarkForSMS,A.PAN,A.CellNo,A.EntryDate,B.WorkStatus,B.Color From [DeducteeInfo] A " & _
                        "LEFT JOIN (Select DeducteeID As WorkStatusID,WorkStatus,Y.* From [Work Status Info] INNER JOIN (Select X.Status,X.Color From [Working Status] X " & _
                        "Where X.DedeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And X.DeducteeStatus=1) Y On  WorkStatus=Y.Status Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & _
                       " And Fy=@FY And Upper(WorkStatus)=@FilterOn) B "
                    SqlSearch = SqlSearch & " On A.DeducteeID=B.WorkStatusID Where A.DeductorID=" & intOrganisationID.ToString
                End If
            Else
                SqlSearch = "Select A.DeductorID,A.DeducteeID,A.Name,A.MarkForSMS,A.PAN,A.CellNo,A.EntryDate,B.WorkStatus,B.Color From [DeducteeInfo] A " & _
                    "LEFT JOIN (Select DeducteeID As WorkStatusID,WorkStatus,Y.* From [Work Status Info] INNER JOIN (Select X.Status,X.Color From [Working Status] X " & _
                    "Where X.DedeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And X.DeducteeStatus=1) Y On  WorkStatus=Y.Status Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & _
                   " And Fy=@FY) B "
                SqlSearch = SqlSearch & " On A.DeducteeID=B.WorkStatusID Where A.DeductorID=" & intOrganisationID.ToString
                ' For every other condition, filter index -1 or 0 means no value is selected, so
                ' only the branch-permission rule can apply; any other index adds one equality on
                ' the column picked by the condition combo.
                Select Case cboFliterOn.SelectedIndex
                    Case -1, 0
                        If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                            SqlSearch = SqlSearch & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUser And DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & ")"
                        Else
                            SqlSearch = SqlSearch
                        End If
                    Case Else
                        ' Example: condition index 2 with value "ward 5" appends " And
                        ' Upper(A.Ward)=@FilterOn" with @FilterOn "WARD 5", a case-insensitive
                        ' match. An index outside 0 to 5 adds nothing.
                        Select Case cboFlterCondition.SelectedIndex
                            Case 0 'For Branch Headings
                                SqlSearch = SqlSearch & " And Upper(A.Branch)=@FilterOn"
                            Case 1 'For Group Headings
                                SqlSearch = SqlSearch & " And Upper(A.[Group])=@FilterOn"
                            Case 2 'For Ward Headings
                                SqlSearch = SqlSearch & " And Upper(A.Ward)=@FilterOn"
                            Case 3 'For State Headings
                                SqlSearch = SqlSearch & " And Upper(A.State)=@FilterOn"
                            Case 4 'For Resident Status
                                SqlSearch = SqlSearch & " And Upper(A.ResStatus)=@FilterOn"
                            Case 5
                                SqlSearch = SqlSearch & " And Upper(A.Status)=@FilterOn"
                        End Select
                End Select
            End If


            ' Search applies only when the trimmed text is non-empty. Name and Email match a
            ' substring, e.g. "sha" becomes Like '%SHA%'; PAN, City and District are exact
            ' upper-cased matches; PIN, Phone and CellNo compare with the raw text through
            ' @SearchText.
            If Trim(txtSearch.Text) <> "" Then
                Select Case cboSearchBy.SelectedIndex
                    Case 0 'Search by Name
                        SqlSearch = SqlSearch & " And Upper(A.Name) Like '%' + @Search + '%'"
                    Case 1 'Search by PAN
                        SqlSearch = SqlSearch & " And Upper(A.PAN)=@Search"
                    Case 2 'Search by City
                        SqlSearch = SqlSearch & " And Upper(A.City)=@Search"
                    Case 3 'Search by District
                        SqlSearch = SqlSearch & " And Upper(A.District)=@Search"
                    Case 4 'Search by PIN
                        SqlSearch = SqlSearch & " And A.PIN=@SearchText"
                    Case 5 'Search by Phone
                        SqlSearch = SqlSearch & " And A.Phone=@SearchText"
                    Case 6 'Search by MobileNo
                        SqlSearch = SqlSearch & " And A.CellNo=@SearchText"
                    Case 7 'Search by Email
                        SqlSearch = SqlSearch & " And Upper(A.Email) Like '%' + @Search + '%'"

                End Select
            End If
            ' Ordering by name also decides ties in the last-added scan: because that scan uses
            ' >=, the later name wins among rows sharing the newest EntryDate.
            SqlSearch = SqlSearch & " Order By A.Name"
            ' Every parameter is added whichever branch built the SQL, so each placeholder the
            ' text contains has a value.
            sqlCmdTPForms = New SqlClient.SqlCommand(SqlSearch, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(strFY, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@LoginUser", UCase(strLoginUserName))
            sqlCmdTPForms.Parameters.AddWithValue("@FilterOn", UCase(cboFliterOn.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@FilterText", cboFliterOn.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Search", UCase(txtSearch.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@SearchText", txtSearch.Text)
            ' The reader is kept in sqlReaderTPForms so the exit block can close it, including
            ' after an error.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            ' Clear removes both items and columns. Only Name has a visible width (300); the
            ' zero-width columns keep data in SubItems by position: 0 SMS mark, 1 blank call mark,
            ' 2 ID, 3 DeductorID, 4 Name, 5 colour, 6 work status, 7 cell number.
            lstAssesseeDisplay.Clear()
            lstAssesseeDisplay.View = View.Details
            lstAssesseeDisplay.FullRowSelect = True
            lstAssesseeDisplay.HeaderStyle = ColumnHeaderStyle.Nonclickable
            lstAssesseeDisplay.Columns.Add("Mark for Call", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("Mark for SMS", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("ID No", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("DeductorID", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("Name", 300, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("WorkStatus Color", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("WorkStatus", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("Phone No", 0, HorizontalAlignment.Left)
            If sqlReaderTPForms.HasRows Then
                While sqlReaderTPForms.Read()
                    ' A null MarkForSMS is stored as "1"; null Color, WorkStatus and CellNo become
                    ' empty strings so later string handling of the SubItems needs no null checks.
                    lstAssesseeDisplay.Items.Add(New ListViewItem(New String() {IIf(IsDBNull(sqlReaderTPForms("MarkForSMS")), 1, sqlReaderTPForms("MarkForSMS")).ToString, "", sqlReaderTPForms("DeducteeId").ToString, sqlReaderTPForms("DeductorId").ToString, CStr(sqlReaderTPForms("Name")), CStr(IIf(IsDBNull(sqlReaderTPForms("Color")) = True, "", sqlReaderTPForms("Color"))), CStr(IIf(IsDBNull(sqlReaderTPForms("WorkStatus")) = True, "", sqlReaderTPForms("WorkStatus"))), IIf(IsDBNull(sqlReaderTPForms("CellNo")) = True, "", sqlReaderTPForms("CellNo")).ToString}))
                    If IIf(IsDBNull(sqlReaderTPForms("MarkForSMS")), 1, sqlReaderTPForms("MarkForSMS")) = BusinessSMSStatus.MarkForSMS Then
                    End If
                    If IIf(IsDBNull(sqlReaderTPForms("Color")) = True, "", sqlReaderTPForms("Color")) <> "" Then
                    End If
                    ' The newest entry is tracked only while the label is hidden. dtEntryDate
                    ' carries over between calls, so a row counts only if it is at least as recent
                    ' as any seen before. Example: rows dated 01/04 and 15/04 with dtEntryDate
                    ' earlier leave the 15/04 row, shown as "Name-PAN", or just "Name" when PAN is
                    ' null or empty.
                    If IsDate(sqlReaderTPForms("EntryDate")) = True Then
                        If lblLastEmployeeAdded.Visible = False And sqlReaderTPForms("EntryDate") >= dtEntryDate Then
                            strLastEmployeeAdded = sqlReaderTPForms("Name") + IIf(IIf(IsDBNull(sqlReaderTPForms("PAN")), "", sqlReaderTPForms("PAN")) = "", "", "-" + IIf(IsDBNull(sqlReaderTPForms("PAN")), "", sqlReaderTPForms("PAN")))
                            dtEntryDate = CDate(sqlReaderTPForms("EntryDate"))
                        End If
                    End If
                    lngEmployeeCount = lngEmployeeCount + 1
                End While
            Else
                ' With no rows, a single placeholder item carries the message in the Name column
                ' and blank IDs.
                lstAssesseeDisplay.Items.Add(New ListViewItem(New String() {"", "", "", "", "<No entries found for selected criteria>", "", "", "", "", "", "", "", "", ""}))
            End If
            lblEmployeeCount.Text = lngEmployeeCount.ToString & " Deductee(s)"
            ' strEntrydate is empty only until the label is first filled; after that, and with the
            ' label visible, neither the scan nor the label runs again until strEntrydate is
            ' cleared.
            If strEntrydate = "" And strLastEmployeeAdded <> "" Then
                lblLastEmployeeAdded.Text = "Last Deductee Added - " & strLastEmployeeAdded
                lblLastEmployeeAdded.Visible = True
                strEntrydate = Format(dtEntryDate, "dd/MM/yyyy").ToString
            End If
        Else
            ' The purchaser branch mirrors the deductee one using PurchaserInfo and PurchaserID,
            ' with work statuses flagged DeducteeStatus=2.
            If cboFlterCondition.Text = "Work Status" Then
                If cboFliterOn.SelectedIndex = 0 Or cboFliterOn.SelectedIndex = -1 Then

                    SqlSearch = "Select A.DeductorId,A.PurchaserId,A.Name,A.MarkForSMS,A.PAN,A.CellNo,A.EntryDate,B.WorkStatus,B.Color  From [PurchaserInfo]  A " & _
                 "LEFT OUTER JOIN (Select PurchaserID As WorkStatusID,WorkStatus,Y.Color  From [Work Status Info] INNER JOIN (Select X.Status,X.Color From [Working Status] X  " & _
                 " Where X.DedeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And X.DeducteeStatus=2) Y On  WorkStatus=Y.Status Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & _
               " And Fy=@FY) B "
                    SqlSearch = SqlSearch & " On A.PurchaserId=B.WorkStatusID Where A.DeductorId=" & intOrganisationID.ToString

                    If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                        SqlSearch = SqlSearch & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUser And DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & ")"
                    End If
                Else
                    ' A chosen work status is compared with the combo text as typed, through
                    ' @FilterText, not upper-cased.
                    SqlSearch = "Select A.DeductorId,A.PurchaserId,A.Name,A.MarkForSMS,A.PAN,A.CellNo,A.EntryDate,B.WorkStatus,B.Color  From [PurchaserInfo]  A " & _
                     "LEFT OUTER JOIN (Select PurchaserID As WorkStatusID,WorkStatus,Y.COlor  From [Work Status Info] INNER JOIN (Select X.Status,X.Color From [Working Status] X  " & _
                     " Where X.DedeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And X.DeducteeStatus=2) Y On  WorkStatus=Y.Status Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & _
                       " And Fy=@FY And WorkStatus=@FilterText) B "
                    SqlSearch = SqlSearch & " On A.PurchaserId=B.WorkStatusID Where A.DeductorId=" & intOrganisationID.ToString

                End If
            Else
                SqlSearch = "Select A.DeductorId,A.PurchaserId,A.Name,A.MarkForSMS,A.PAN,A.CellNo,A.EntryDate,B.WorkStatus,B.Color  From [PurchaserInfo]  A " & _
                "LEFT OUTER JOIN (Select PurchaserID As WorkStatusID,WorkStatus,Y.Color  From [Work Status Info] INNER JOIN (Select X.Status,X.Color From [Working Status] X  " & _
                " Where X.DedeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And X.DeducteeStatus=2) Y On  WorkStatus=Y.Status Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & _
              " And Fy=@FY) B "
                SqlSearch = SqlSearch & " On A.PurchaserId=B.WorkStatusID Where A.DeductorId=" & intOrganisationID.ToString

                ' Same rule as the deductee branch: filter index -1 or 0 leaves only the
                ' branch-permission restriction, any other index adds one column equality chosen
                ' by the condition combo.
                Select Case cboFliterOn.SelectedIndex
                    Case -1, 0
                        If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                            SqlSearch = SqlSearch & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUser And DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & ")"

                        Else
                            SqlSearch = SqlSearch
                        End If
                    Case Else
                        Select Case cboFlterCondition.SelectedIndex
                            Case 0 'For Branch Headings
                                SqlSearch = SqlSearch & " And Upper(A.Branch)=@FilterOn"
                            Case 1 'For Group Headings
                                SqlSearch = SqlSearch & " And Upper(A.[Group])=@FilterOn"
                            Case 2 'For Ward Headings
                                SqlSearch = SqlSearch & " And Upper(A.Ward)=@FilterOn"
                            Case 3 'For State Headings
                                SqlSearch = SqlSearch & " And Upper(A.State)=@FilterOn"
                            Case 4 'For Resident Status
                                SqlSearch = SqlSearch & " And Upper(A.ResStatus)=@FilterOn"
                            Case 5
                                SqlSearch = SqlSearch & " And Upper(A.Status)=@FilterOn"
                        End Select
                End Select
            End If

            ' Same search options as for deductees, except that Email is an exact match on the raw
            ' text rather than a substring.
            If Trim(txtSearch.Text) <> "" Then
                Select Case cboSearchBy.SelectedIndex
                    Case 0 'Search by Name
                        SqlSearch = SqlSearch & " And Upper(A.Name) Like '%' + @Search + '%'"
                    Case 1 'Search by PAN
                        SqlSearch = SqlSearch & " ANd Upper(A.PAN)=@Search"
                    Case 2 'Search by City
                        SqlSearch = SqlSearch & " And Upper(A.City)=@Search"
                    Case 3 'Search by District
                        SqlSearch = SqlSearch & " And Upper(A.District)=@Search"
                    Case 4 'Search by PIN
                        SqlSearch = SqlSearch & " ANd A.PIN=@SearchText"
                    Case 5 'Search by Phone
                        SqlSearch = SqlSearch & " And A.Phone=@SearchText"
                    Case 6 'Search by MobileNo
                        SqlSearch = SqlSearch & " And A.CellNo=@SearchText"
                    Case 7 'Search by Email
                        SqlSearch = SqlSearch & " And A.Email=@SearchText"

                End Select
            End If
            SqlSearch = SqlSearch & " Order By A.Name"
            sqlCmdTPForms = New SqlClient.SqlCommand(SqlSearch, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(strFY, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@LoginUser", UCase(strLoginUserName))
            sqlCmdTPForms.Parameters.AddWithValue("@FilterOn", UCase(cboFliterOn.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@FilterText", cboFliterOn.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Search", UCase(txtSearch.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@SearchText", txtSearch.Text)
            ' A CommandTimeout of 0 makes the command wait without limit for the purchaser query.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            lstAssesseeDisplay.Clear()
            lstAssesseeDisplay.View = View.Details
            lstAssesseeDisplay.FullRowSelect = True
            lstAssesseeDisplay.HeaderStyle = ColumnHeaderStyle.Nonclickable
            lstAssesseeDisplay.Columns.Add("Mark for Call", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("Mark for SMS", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("ID No", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("DeductorID", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("Name", 300, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("WorkStatus Color", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("WorkStatus", 0, HorizontalAlignment.Left)
            lstAssesseeDisplay.Columns.Add("Phone No", 0, HorizontalAlignment.Left)
            If sqlReaderTPForms.HasRows Then
                While sqlReaderTPForms.Read()
                    ' Column 2 holds PurchaserID here, so code reading SubItems by position gets
                    ' the purchaser's ID in the same slot as a deductee's.
                    lstAssesseeDisplay.Items.Add(New ListViewItem(New String() {IIf(IsDBNull(sqlReaderTPForms("MarkForSMS")), 1, sqlReaderTPForms("MarkForSMS")).ToString, "", sqlReaderTPForms("PurchaserID").ToString, sqlReaderTPForms("DeductorId").ToString, CStr(sqlReaderTPForms("Name")), CStr(IIf(IsDBNull(sqlReaderTPForms("Color")) = True, "", sqlReaderTPForms("Color"))), CStr(IIf(IsDBNull(sqlReaderTPForms("WorkStatus")) = True, "", sqlReaderTPForms("WorkStatus"))), IIf(IsDBNull(sqlReaderTPForms("CellNo")) = True, "", sqlReaderTPForms("CellNo")).ToString}))
                    If IIf(IsDBNull(sqlReaderTPForms("MarkForSMS")), 1, sqlReaderTPForms("MarkForSMS")) = BusinessSMSStatus.MarkForSMS Then
                    End If
                    If IIf(IsDBNull(sqlReaderTPForms("Color")) = True, "", sqlReaderTPForms("Color")) <> "" Then
                    End If
                    ' Unlike the deductee loop, EntryDate is compared with no IsDate check first.
                    If lblLastEmployeeAdded.Visible = False And sqlReaderTPForms("EntryDate") >= dtEntryDate Then
                        strLastEmployeeAdded = sqlReaderTPForms("Name") + IIf(IIf(IsDBNull(sqlReaderTPForms("PAN")), "", sqlReaderTPForms("PAN")) = "", "", "-" + IIf(IsDBNull(sqlReaderTPForms("PAN")), "", sqlReaderTPForms("PAN")))
                        dtEntryDate = CDate(sqlReaderTPForms("EntryDate"))
                    End If
                    lngEmployeeCount = lngEmployeeCount + 1
                End While
                ' Closing here and again in the exit block is harmless, since Close on an already
                ' closed SqlDataReader does nothing.
                sqlReaderTPForms.Close()
            Else
                ' The purchaser placeholder has five entries, enough to put the message in the
                ' Name column.
                lstAssesseeDisplay.Items.Add(New ListViewItem(New String() {"", "", "", "", "<No entries found for selected criteria>"}))
            End If
            If strEntrydate = "" And strLastEmployeeAdded <> "" Then
                lblLastEmployeeAdded.Text = "Last Purchaser Added - " & strLastEmployeeAdded
                lblLastEmployeeAdded.Visible = True
                strEntrydate = Format(dtEntryDate, "dd/MM/yyyy").ToString
            End If
            ' The count is written after the last-added label here, the reverse of the deductee
            ' branch; the two do not depend on each other.
            lblEmployeeCount.Text = lngEmployeeCount.ToString & " Purchaser(s)"

        End If
        ' Selects the first item, which is the placeholder when nothing matched, unless
        ' blnNewDeductee is set.
        If (lstAssesseeDisplay.Items.Count > 0 And blnNewDeductee = False) Then lstAssesseeDisplay.Items(0).Selected = True
' Reached both by normal flow and through Resume from the error handler, so everything below runs
' in either case.
LoadAssesseeList_Exit:

        Me.Cursor = Cursors.Default
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' The search box is emptied after every load, so the next load runs without a search
        ' unless new text is typed.
        txtSearch.Text = ""
        ' sqlReaderTPForms is Nothing only if no reader has ever been assigned; otherwise whatever
        ' reader it holds is closed before leaving.
        If IsNothing(sqlReaderTPForms) Then
            Return
        Else
            sqlReaderTPForms.Close()
        End If

        Exit Sub

LoadAssesseeList_Err:
        ' Logs the error text with this method's name, then Resume hands control to the exit block
        ' for cleanup.
        LogError(Err.Description, "LoadAssesseeList", True)
        Resume LoadAssesseeList_Exit

    End Sub

End Class
