''' <summary>
''' Copies chosen setup data from the current organisation, identified by intDeductorAssesseeNo, to
''' one other organisation or to every other organisation in the list. Load fills the combo box from
''' DeductorInfo and inserts an "All" row at index 0. btnOk_Click reads that selection and the tick
''' column of sprSettingsList. For each target and each ticked sheet row, it deletes the target's
''' rows in the matching table and re-inserts copies of the source rows under the target's number.
''' StrSql and TPFormMain.sqlCmdTPForms are shared: each statement overwrites them, and the Finally
''' block clears them.
''' </summary>
Public Class frmCopyOrganisationSettings
    ''' <summary>
    ''' Set to True for the whole of the data binding in Load so that SelectedIndexChanged ignores
    ''' the events raised while DataSource is assigned and the index is reset to -1.
    ''' </summary>
    Dim blnFormLoading As String
    ''' <summary>
    ''' Row index into the settings sheet, used as the Select Case selector in btnOk_Click; it lives
    ''' at form level, but the inner For loop resets it to 0 on every pass.
    ''' </summary>
    Dim I As Integer
    Private Sub btnOk_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.MouseHover
        ' The hover and leave effects come from helper methods on frmAttaindenceRegForm and run
        ' only while the colour theme flag is on; otherwise the button keeps its default look.
        If TPFormMain.blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(Me.btnOk)
    End Sub

    Private Sub btnOk_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.MouseLeave
        ' Restores the OK button's themed look when the pointer leaves; paired with the hover
        ' handler above and gated by the same flag.
        If TPFormMain.blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(Me.btnOk)
    End Sub

    Private Sub btnCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseHover
        ' Same themed hover effect as the OK button, applied to Cancel.
        If TPFormMain.blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(Me.btnCancel)
    End Sub

    Private Sub btnCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseLeave
        ' Same themed leave effect as the OK button, applied to Cancel.
        If TPFormMain.blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(Me.btnCancel)
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Setting MdiParent before the form is shown makes it open as a child window inside
        ' frmTaxProMainForm.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmCopyOrganisationSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If TPFormMain.blnApplyColorTheme Then
            ' The themed images are borrowed from buttons on frmAttaindenceRegForm: Button5
            ' supplies the form background and Button6 supplies the background of both buttons
            ' here.
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch

            Me.btnCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnOk.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

        blnFormLoading = True
        Dim ds As New DataSet
        Dim adp As New SqlClient.SqlDataAdapter
        Dim dtb As New DataTable
        Dim dr As DataRow

        ' The current organisation is excluded through @SourceNo, so it can never be picked as a
        ' target of its own copy. Rows with a null or zero DeductorId are left out. Sorting by
        ' OrgName fixes the order the user sees.
        StrSql = "Select AssesseeNo,DeductorId,FirstName + MiddleName + LastName As OrgName From [DeductorInfo] Where DeductorId Is Not Null And DeductorId <> 0 And AssesseeNo <> @SourceNo Order By OrgName"

        adp = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        ' intDeductorAssesseeNo is the source organisation. btnOk_Click binds the same value to
        ' @SourceNo in every INSERT ... SELECT.
        adp.SelectCommand.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
        adp.Fill(ds, "OrgInfo")

        ' The new row fills only column 2 (OrgName) with "All" and leaves AssesseeNo and
        ' DeductorId as DBNull. Inserted at position 0, it becomes the entry btnOk_Click treats as
        ' every organisation, and that loop starts at 1 so this row is never used as a target.
        ' Example: with three organisations the list holds four items, and "All" processes indexes
        ' 1 to 3.
        dr = ds.Tables(0).NewRow
        dr(2) = "All"
        ds.Tables(0).Rows.InsertAt(dr, 0)

        ' Only one table was filled, so the "OrgInfo" lookup returns the same table as Tables(0)
        ' that the "All" row was just added to.
        dtb = ds.Tables("OrgInfo")
        Me.cboOrganisationList.DataSource = dtb
        ' No ValueMember is set, so each item is a DataRowView. Other code reads its columns by
        ' position: Item(0) is AssesseeNo and Item(2) is OrgName.
        Me.cboOrganisationList.DisplayMember = dtb.Columns(2).ColumnName
        ' Starting with no selection means the OK button does nothing until the user picks an
        ' entry.
        cboOrganisationList.SelectedIndex = -1
        blnFormLoading = False
    End Sub

    Private Sub cboOrganisationList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOrganisationList.SelectedIndexChanged
        ' Both early exits lead to an empty body, so a selection change has no effect here. The
        ' selection is only read when OK is clicked.
        If blnFormLoading Then Exit Sub

        If cboOrganisationList.SelectedIndex = -1 Then Exit Sub

    End Sub

    ''' <summary>
    ''' Runs the copy. It first works out the range of combo box indexes to treat as targets, then
    ''' walks every settings sheet row for each target, and for each ticked row runs a DELETE on the
    ''' target followed by an INSERT ... SELECT from the source. Statements run one at a time. The
    ''' first exception jumps to Catch, skips the remaining settings and targets, and leaves every
    ''' statement already executed in place.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim K As Integer
        Dim intLoopMax As Integer
        Dim ds As New DataSet
        Dim adp As New SqlClient.SqlDataAdapter
        Dim dtb As New DataTable
        Dim dr As DataRow
        Dim blnDataExist As Boolean
        Dim blnAllSettingsCopy As Boolean
        Try
            ' The wait cursor is set inside Try, so the early Exit Sub paths below still pass
            ' through Finally and get the default cursor back.
            Me.Cursor = Cursors.WaitCursor

            If cboOrganisationList.SelectedIndex = -1 Then
                Exit Sub
            End If

            ' Index 0 is the "All" row added in Load.
            If cboOrganisationList.SelectedIndex = 0 Then
                If MsgBox("This will delete  selected settings for & freshly save from " & TPFormMain.strDeductorName & " for all organisations in List." & vbCrLf & "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
                ' Starting at 1 skips the "All" row itself, and Count - 1 is the last
                ' organisation, so every listed organisation becomes a target.
                K = 1
                intLoopMax = (cboOrganisationList.Items.Count - 1)

            Else
                ' Item(2) is the OrgName column of the selected DataRowView, used to name the
                ' single target in the confirmation text.
                If MsgBox("This will delete  selected settings for " & cboOrganisationList.Items(cboOrganisationList.SelectedIndex).Item(2) & " & " & "freshly save from " & TPFormMain.strDeductorName & vbCrLf & "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
                ' Start and end are the same index, so the outer loop runs exactly once. Example:
                ' selecting index 3 gives K = 3 To 3.
                K = cboOrganisationList.SelectedIndex
                intLoopMax = cboOrganisationList.SelectedIndex
            End If


            ' The outer loop runs over targets and the inner loop over settings, so all ticked
            ' settings for one organisation are written before the next organisation starts.
            For K = K To intLoopMax
                ' The sheet row position alone selects the table to copy, so the rows of
                ' sprSettingsList must stay in the same order as the Case numbers 0 to 11. Any row
                ' beyond 11 matches no Case and is skipped.
                For I = 0 To sprSettingsList_Sheet1.RowCount - 1
                    Select Case I
                        Case 0
                            ' Column 2 of each sheet row holds the tick that decides whether that
                            ' setting is copied.
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                ' Deleting before inserting replaces the target's rows instead of
                                ' merging with them. If the source has no rows in this table, the
                                ' target ends up with none.
                                StrSql = "Delete From [Employee Department Info] Where DeductorAssesseeNo=@TargetNo"

                                ' Each statement gets a new command on TPFormMain.cnTpForms.
                                ' ExecuteNonQuery needs that connection to be open already,
                                ' because nothing here opens it.
                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                ' Item(0) is the AssesseeNo of the target row in the combo box's
                                ' bound table.
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                ' A CommandTimeout of 0 lets the statement run without a time
                                ' limit.
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                ' INSERT ... SELECT copies rows within the same table and changes
                                ' only the owner number. The source is never in the target list,
                                ' so @TargetNo and @SourceNo always differ.
                                StrSql = "Insert Into [Employee Department Info] (DeductorAssesseeNo,Departmentname,ShiftApplicable,DeptCode) " & _
                                 " Select @TargetNo As DeductorAssesseeNo," & _
                                 " Departmentname,ShiftApplicable,DeptCode From [Employee Department Info] Where DeductorAssesseeNo=@SourceNo"
                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                ' Set once any ticked setting has been copied; only then is the
                                ' success message shown after the loops.
                                blnAllSettingsCopy = True

                            End If
                        Case 1
                            ' Designations follow the same delete-then-copy pattern as
                            ' departments, keyed on DeductorAssesseeNo.
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                StrSql = "Delete From [Employee Designation Info] Where DeductorAssesseeNo=@TargetNo "

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                StrSql = "Insert Into [Employee Designation Info] (DeductorAssesseeNo,Designation,DesignationCode) " & _
                                " Select @TargetNo As DeductorAssesseeNo," & _
                                " Designation,DesignationCode From [Employee Designation Info] Where DeductorAssesseeNo=@SourceNo"
                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                blnAllSettingsCopy = True

                            End If
                        Case 2
                            ' Employee classes use the same pattern, copying ClassName and
                            ' ClassCode.
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                StrSql = "Delete From [Employee Class Info] Where DeductorAssesseeNo=@TargetNo"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                StrSql = "Insert Into [Employee Class Info] (DeductorAssesseeNo,ClassName,ClassCode) " & _
                                " Select @TargetNo As DeductorAssesseeNo," & _
                                " ClassName,ClassCode From [Employee Class Info] Where DeductorAssesseeNo=@SourceNo"
                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                blnAllSettingsCopy = True

                            End If
                        Case 3
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                ' Agencies and contractors share RecruitementAgencyDetails and are
                                ' told apart by RGroup. Filtering both the delete and the select
                                ' on RGroup means copying one group leaves the target's rows of
                                ' the other group untouched.
                                StrSql = "Delete From [RecruitementAgencyDetails] Where DeductorAssesseeNo=@TargetNo And RGroup='Agency'"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                ' RGroup is written as the literal 'Agency', so the copied rows
                                ' match this case's delete filter on a later run.
                                StrSql = "Insert Into [RecruitementAgencyDetails] " & _
                                 "(DeductorAssesseeNo,RGroup,Name,Addr1,Addr2,Addr3,City,District, State,PinCode,Email,CellNo) " & _
                                "Select @TargetNo As  DeductorAssesseeNo,'Agency' As RGroup,Name,Addr1,Addr2,Addr3," & _
                                "City,District,State,PinCode,Email,CellNo From [RecruitementAgencyDetails] Where  DeductorAssesseeNo=@SourceNo And RGroup='Agency'"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                                blnAllSettingsCopy = True

                            End If
                        Case 4
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                ' Contractor counterpart of Case 3; only rows with RGroup
                                ' 'Contractor' are removed from the target.
                                StrSql = "Delete From [RecruitementAgencyDetails] Where DeductorAssesseeNo=@TargetNo And RGroup='Contractor'"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                ' RGroup is written as the literal 'Contractor', keeping the
                                ' copies inside the same group filter.
                                StrSql = "Insert Into [RecruitementAgencyDetails] " & _
                                 "(DeductorAssesseeNo,RGroup,Name,Addr1,Addr2,Addr3,City,District, State,PinCode,Email,CellNo) " & _
                                "Select @TargetNo As  DeductorAssesseeNo,'Contractor' As RGroup,Name,Addr1,Addr2,Addr3," & _
                                "City,District,State,PinCode,Email,CellNo From [RecruitementAgencyDetails] Where  DeductorAssesseeNo=@SourceNo And RGroup='Contractor'"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                                blnAllSettingsCopy = True
                            End If
                        Case 5
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                ' The customised items table holds several kinds of item keyed by
                                ' the pair CustomiseStatus and CustomiseItemType. This case
                                ' touches only the 1 / 'Name Prefix' pair, and the insert writes
                                ' the same constants back.
                                StrSql = "Delete From [EnterPrize Customised Items] Where DeductorAssesseeNo=@TargetNo And CustomiseStatus=1 And CustomiseItemType='Name Prefix'"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                ' INSERT ... SELECT maps columns by position, so the select alias
                                ' CustomizeItemType has no effect; the value lands in
                                ' CustomiseItemType.
                                StrSql = "Insert Into [EnterPrize Customised Items] " & _
                                 "(DeductorAssesseeNo,CustomiseStatus,CustomiseItemType,CustomiseItem,SeqNo,ItemCode) " & _
                                "Select  @TargetNo As DeductorAssesseeNo,1 As CustomiseStatus,'Name Prefix' As CustomizeItemType, " & _
                                "CustomiseItem,SeqNo,ItemCode From [EnterPrize Customised Items] Where DeductorAssesseeNo=@SourceNo And CustomiseStatus=1 And CustomiseItemType='Name Prefix'"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                                blnAllSettingsCopy = True
                            End If
                        Case 6
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                ' Same table as Case 5 but the 3 / 'Employement Type' pair; the
                                ' literal spelling must match the stored values for the filter to
                                ' find any rows.
                                StrSql = "Delete From [EnterPrize Customised Items] Where DeductorAssesseeNo=@TargetNo And CustomiseStatus=3 And CustomiseItemType='Employement Type'"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                ' The constants in the select list repeat the delete filter so
                                ' that the copied rows fall under it on the next run.
                                StrSql = "Insert Into [EnterPrize Customised Items] " & _
                                 "(DeductorAssesseeNo,CustomiseStatus,CustomiseItemType,CustomiseItem,SeqNo,ItemCode) " & _
                                "Select  @TargetNo As DeductorAssesseeNo,3 As CustomiseStatus,'Employement Type' As CustomizeItemType, " & _
                                "CustomiseItem,SeqNo,ItemCode From [EnterPrize Customised Items] Where DeductorAssesseeNo=@SourceNo And CustomiseStatus=3 And CustomiseItemType='Employement Type'"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                                blnAllSettingsCopy = True
                            End If


                        Case 7
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                ' In this table the owner column is named DedeductorAssesseeNo,
                                ' and both the delete and the select filter on it.
                                StrSql = "Delete From [Working Status] Where DedeductorAssesseeNo=@TargetNo"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                ' The alias DeductorAssesseeNo in the select list is ignored,
                                ' because values go to the insert column list by position.
                                StrSql = "Insert Into [Working Status] " & _
                                 "(DedeductorAssesseeNo,DeducteeStatus,Status,Color) " & _
                                "Select @TargetNo As DeductorAssesseeNo,DeducteeStatus,Status,Color " & _
                                "From  [Working Status] Where DedeductorAssesseeNo=@SourceNo "

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                                blnAllSettingsCopy = True
                            End If

                        Case 8
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                ' Replaces the target's logo rows with copies of the source
                                ' organisation's logo data.
                                StrSql = "Delete From [Organisation Logo Details] Where DeductorAssesseeNo=@TargetNo"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                StrSql = "Insert Into [Organisation Logo Details] (DeductorAssesseeNo,OrganisationLogo) " & _
                                "Select @TargetNo As DeductorAssesseeNo,OrganisationLogo From [Organisation Logo Details] Where " & _
                                " DeductorAssesseeNo=@SourceNo"


                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                                blnAllSettingsCopy = True
                            End If

                        Case 9
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                ' Copies the source's city, district, state and pin list,
                                ' including SeqNo, so the target keeps the same ordering values.
                                StrSql = "Delete From [EnterPrize City Pin Collection] Where DeductorAssesseeNo=@TargetNo "

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()


                                StrSql = "Insert Into [EnterPrize City Pin Collection] (DeductorAssesseeNo,City,District,State,Pin,SeqNo) " & _
                                "Select  @TargetNo As DeductorAssesseeNo,City,District,State,Pin,SeqNo From " & _
                                " [EnterPrize City Pin Collection] Where DeductorAssesseeNo=@SourceNo"


                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                                blnAllSettingsCopy = True
                            End If


                        Case 10
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                ' Replaces the target's bank list with the source's bank and
                                ' branch entries.
                                StrSql = "Delete From [BankMaster] Where DeductorAssesseeNo=@TargetNo"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                StrSql = "Insert Into [BankMaster] " & _
                                "(DeductorAssesseeNo,BankName,BranchName,BSRCode,MICRCode,ECS,IFSC) " & _
                                "Select @TargetNo AS DeductorAssesseeNo ," & _
                                " BankName,BranchName,BSRCode,MICRCode,ECS,IFSC From [BankMaster] Where DeductorAssesseeNo =@SourceNo"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                                blnAllSettingsCopy = True
                            End If

                        Case 11
                            If sprSettingsList_Sheet1.Cells(I, 2).Value = True Then

                                ' Copies the block of organisation option columns from the source
                                ' to the target.
                                StrSql = "Delete From [Deductor Option Details] Where DeductorAssesseeNo=@TargetNo"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                                ' The select list must keep the same count and order as the insert
                                ' column list, because values are matched by position. A new
                                ' option column has to be added at the same place in both lists.
                                StrSql = "Insert Into [Deductor Option Details] " & _
                                "(DeductorAssesseeNo,EstablishmentName,EstablishmentAddr1,EstablishmentAddr2," & _
                                "EstablishmentPhNo,EstablishmentFaxNo,GenerateEmployeeID, " & _
                                "PopulateCommAddr,PopulateEstablishmentAddr,ComputeEstimatedTDS,ComputeYtoDTDS," & _
                                "EstablishmentNature,PrintYtoDDetailsInPayslip,PrintOtherInfoDetailsInPayslip," & _
                                "EmployeeIDPrefix,OrganisationLogo, ShowLogo,PopulateHeadofficeName,HideTanBarcode," & _
                                "ShowOvertimeColumn,City,State,EmpAttendancePwd,RetiermentAge,AllClubbingOfLeave,Use24hrsFormat," & _
                                "AlwaysLoadEmployeeOrderByCode,PayslipInstructions,PaySlipFont, FontSize,UseEmployeeIDasEmpAttendanceID," & _
                                "UseHourlyBasisManualAttendanceRegister,IgnoreFractionalPartofWorkingHr,RoundAllowances," & _
                                "ConsiderOTINPFPTESICCalculation) " & _
                                "Select @TargetNo, " & _
                                "EstablishmentName,EstablishmentAddr1,EstablishmentAddr2," & _
                                "EstablishmentPhNo,EstablishmentFaxNo,GenerateEmployeeID, " & _
                                "PopulateCommAddr,PopulateEstablishmentAddr,ComputeEstimatedTDS,ComputeYtoDTDS," & _
                                "EstablishmentNature,PrintYtoDDetailsInPayslip,PrintOtherInfoDetailsInPayslip," & _
                                "EmployeeIDPrefix,OrganisationLogo, ShowLogo,PopulateHeadofficeName,HideTanBarcode," & _
                                "ShowOvertimeColumn,City,State,EmpAttendancePwd,RetiermentAge,AllClubbingOfLeave,Use24hrsFormat," & _
                                "AlwaysLoadEmployeeOrderByCode," & _
                                " PayslipInstructions,PaySlipFont,FontSize,UseEmployeeIDasEmpAttendanceID,UseHourlyBasisManualAttendanceRegister," & _
                                "IgnoreFractionalPartofWorkingHr,RoundAllowances, " & _
                                "ConsiderOTINPFPTESICCalculation From [Deductor Option Details] Where DeductorAssesseeNo=@SourceNo"

                                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, TPFormMain.cnTpForms)
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TargetNo", cboOrganisationList.Items(K).Item(0))
                                TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@SourceNo", intDeductorAssesseeNo)
                                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                                blnAllSettingsCopy = True

                            End If
                    End Select
                Next
            Next
            ' If nothing was ticked, or the run stopped early, no success message appears.
            If blnAllSettingsCopy = True Then
                MsgBox("Settings successfully copied from " & TPFormMain.strDeductorName, MsgBoxStyle.Information)
            End If
        Catch ex As Exception

            ' An error is reported through LogError with this method's name; statements already
            ' executed are not undone.
            LogError(ex.Message, "btnOk_Click", True)

        Finally
            ' Clearing the shared SQL text and command stops later code from reusing this method's
            ' last statement. The shared reader, which this method does not use, is closed if it
            ' is set.
            TPFormMain.StrSql = Nothing
            TPFormMain.sqlCmdTPForms = Nothing
            If Not TPFormMain.sqlReaderTPForms Is Nothing Then
                TPFormMain.sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes the form without running any copy.
        Me.Close()
    End Sub

    Private Sub sprDefinedEmployeeLevels_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprDefinedEmployeeLevels.KeyDown
        ' On Error Resume Next swallows any failure inside SearchInSpreadSheet, so a failed search
        ' has no visible effect.
        On Error Resume Next
        ' Ctrl+F is forwarded only with the Control modifier held.
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                SearchInSpreadSheet(Me.sprDefinedEmployeeLevels, Keys.F)
            End If
        End If
        ' The N key is checked regardless of modifiers, so a plain N keypress also calls
        ' SearchInSpreadSheet with Keys.N.
        If e.KeyCode = Keys.N Then
            SearchInSpreadSheet(Me.sprDefinedEmployeeLevels, Keys.N)
        End If
    End Sub

    Private Sub sprSettingsList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprSettingsList.KeyDown
        ' Same search shortcuts as the employee levels sheet, applied to the settings list; errors
        ' are swallowed in the same way.
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                SearchInSpreadSheet(Me.sprSettingsList, Keys.F)
            End If
        End If
        ' The N key is checked regardless of modifiers here too, so a plain N keypress also calls
        ' the search.
        If e.KeyCode = Keys.N Then
            SearchInSpreadSheet(Me.sprSettingsList, Keys.N)
        End If
    End Sub
End Class
