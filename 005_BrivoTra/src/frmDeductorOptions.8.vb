Imports System.Data.SqlClient
Imports System.IO
Imports FarPoint.Win.Spread

Partial Public Class frmDeductorOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the selected organisation's settings, its classes, levels and designations (each
    ''' row's sequence number in the first cell's Tag, which the save matches), its work statuses
    ''' and its agencies.
    ''' </summary>
    Private Sub frmDeductorOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Settings load first, then the three sheets, then the combos. The Finally resets the four
        ' changed flags whether or not a step failed, so the form opens with nothing marked for
        ' saving.
        Try
            Cursor = Cursors.WaitCursor
            grpCustomiseList.Visible = False
            LoadOptions()
            ' Each query puts its sequence column last because FillBasicList writes every column
            ' but the last into cells. Here ClassName and ClassCode go to columns 0 and 1, and
            ' ClassSeqNo goes to the Tag of column 0.
            FillBasicList(sprDefinedEmployeeLevels_Sheet1, "Select ClassName,ClassCode,ClassSeqNo From [Employee Class Info] Where DeductorAssesseeNo=@DeductorAssesseeNo " & _
                          "And ClassName Is Not Null And ClassName <> '' Order By ClassSeqNo", "ClassSeqNo")
            ' Four columns: Departmentname, DeptCode and ShiftApplicable fill sheet columns 0 to 2
            ' (ShiftApplicable as a check box value), and DeptSeqNo goes to the Tag.
            FillBasicList(sprDefinedEmpClass_Sheet1, "Select Departmentname,DeptCode,ShiftApplicable,DeptSeqNo From [Employee Department Info] Where DeductorAssesseeNo=@DeductorAssesseeNo " & _
                          "And Departmentname Is Not Null And Departmentname <> '' Order By DeptSeqNo", "DeptSeqNo")
            FillBasicList(sprDesignation_Sheet1, "Select Designation,DesignationCode,DesigSeqNo From [Employee Designation Info] Where DeductorAssesseeNo=@DeductorAssesseeNo " & _
                          "And Designation Is Not Null And Designation <> '' Order By DesigSeqNo", "DesigSeqNo")
            If cboSelectListOption.Items.Count > 0 Then cboSelectListOption.SelectedIndex = 0
            If cboRecruitementType.Items.Count > 0 Then cboRecruitementType.SelectedIndex = 0
            ' The two items are added only when the combo is empty. Their order sets the category
            ' code used by every status query: index 0 (Employee) is DeducteeStatus 0 and index 1
            ' (Deductee) is 1.
            If cboDefineWorkStatusList.Items.Count = 0 Then cboDefineWorkStatusList.Items.AddRange(New Object() {"Employee", "Deductee"})
            ' When the index changes, this raises cboDefineWorkStatusList_SelectedIndexChanged,
            ' which fills the status list for employees.
            cboDefineWorkStatusList.SelectedIndex = 0
            ' The logo button follows the show-logo check box here and again in
            ' chkSHowLogoinPayslip_Click.
            btnLogo.Enabled = chkSHowLogoinPayslip.Checked
        Catch ex As Exception
            LogError(ex.Message, "frmDeductorOptions_Load", True)
        Finally
            blnLevelChanged = False
            blnDepartmentChanged = False
            blnDesignationChanged = False
            blnCustomiseListChanged = False
            StrSql = Nothing
            ' sqlReaderTPForms is a shared field that the work status handler opens; closing it
            ' here releases any reader still open on cnTpForms.
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Writes the rows of the query into the sheet, column by column, with 20 blank rows below
    ''' for new entries; the last column of the query is the sequence number kept in the Tag.
    ''' A ShiftApplicable column shows as its check box.
    ''' </summary>
    Private Sub FillBasicList(ByVal shtList As SheetView, ByVal strQuery As String, ByVal strSeqColumn As String)
        Dim dtList As New DataTable
        CheckDatabaseConnection()
        ' The adapter uses cnTpForms. Fill opens and closes the connection itself if it is closed,
        ' and leaves it open if it was already open.
        Dim adList As New SqlDataAdapter(strQuery, cnTpForms)
        adList.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adList.Fill(dtList)
        ' Setting RowCount to 0 first drops the rows of any earlier fill before the sheet is sized
        ' again.
        shtList.RowCount = 0
        ' Example: 7 rows read give a sheet of 27 rows, where rows 7 to 26 are blank for new
        ' entries.
        shtList.RowCount = dtList.Rows.Count + 20
        For intRow As Integer = 0 To dtList.Rows.Count - 1
            ' The loop stops one column short, so the sequence column is never written to a cell.
            ' For the department query (columns 0 to 3) it covers columns 0 to 2.
            For intCol As Integer = 0 To dtList.Columns.Count - 2
                If dtList.Columns(intCol).ColumnName = "ShiftApplicable" Then
                    ' Only "1" or "True" gives a checked box. Any other text, including an empty
                    ' string from a NULL, leaves it unchecked.
                    shtList.Cells(intRow, intCol).Value = (dtList.Rows(intRow)(intCol).ToString = "1" Or dtList.Rows(intRow)(intCol).ToString = "True")
                Else
                    shtList.Cells(intRow, intCol).Text = dtList.Rows(intRow)(intCol).ToString
                End If
            Next
            ' The Tag holds the sequence number as text. The 20 blank rows get no Tag, so a row
            ' without one was typed in after loading.
            shtList.Cells(intRow, 0).Tag = dtList.Rows(intRow)(strSeqColumn).ToString
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The chosen picture is shown now and stored by OK (SaveOptions reads strLogopath).
    ''' </summary>
    Private Sub btnLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogo.Click
        Try
            Dim dlgLogo As New OpenFileDialog
            dlgLogo.Filter = "Image Files|*.bmp;*.jpg;*.jpeg;*.gif;*.png"
            ' Cancelling the dialog leaves the shown picture and both paths unchanged.
            If dlgLogo.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' The file is read into memory and the image is built from that stream rather than
            ' from the path, so the picture file is not held open by the image.
            picLogo.BackgroundImage = Image.FromStream(New MemoryStream(File.ReadAllBytes(dlgLogo.FileName)))
            picLogo.BackgroundImageLayout = ImageLayout.Stretch
            strLogopath = dlgLogo.FileName
            strPhotoPathToSave = dlgLogo.FileName
        Catch ex As Exception
            LogError(ex.Message, "btnLogo_Click", True)
        End Try
    End Sub

    Private Sub chkSHowLogoinPayslip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSHowLogoinPayslip.Click
        btnLogo.Enabled = chkSHowLogoinPayslip.Checked
    End Sub

    ''' <summary>
    ''' The prefix of generated employee IDs: letters and digits, in capitals.
    ''' </summary>
    Private Sub txtEmployeePrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeePrefix.KeyPress
        ' Control characters such as Backspace pass through unchanged, so the box can still be
        ' edited.
        If Char.IsControl(e.KeyChar) Then Exit Sub
        If Char.IsLetterOrDigit(e.KeyChar) Then
            ' Example: "a" is entered as "A" and "7" as "7".
            e.KeyChar = Char.ToUpper(e.KeyChar)
        Else
            ' A null character plus Handled drops the key, so "-" or a space never reaches the
            ' box.
            e.KeyChar = Chr(0)
            e.Handled = True
        End If
    End Sub

#Region "Work status"

    ''' <summary>
    ''' The statuses of employees (DeducteeStatus 0) or deductees (1), each in its colour.
    ''' </summary>
    Private Sub cboDefineWorkStatusList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDefineWorkStatusList.SelectedIndexChanged
        Try
            ' The index is -1 when nothing is selected; then the list keeps its current items.
            If cboDefineWorkStatusList.SelectedIndex = -1 Then Exit Sub
            lstWorkStatusList.Items.Clear()
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand("Select Status,Color From [Working Status] Where DedeductorAssesseeNo=@DeductorAssesseeNo And DeducteeStatus=@DeducteeStatus " & _
                                           "And Status Is Not Null And Status <> '' Order By Status", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            ' The selected index itself is the DeducteeStatus value, so the combo's item order
            ' must match the stored codes.
            sqlCmdTPForms.Parameters.AddWithValue("@DeducteeStatus", cboDefineWorkStatusList.SelectedIndex)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            While sqlReaderTPForms.Read
                Dim itmStatus As ListViewItem = lstWorkStatusList.Items.Add(sqlReaderTPForms("Status").ToString)
                ' Colours are stored as the ARGB integer text written by add and update, and 0
                ' leaves the default back colour. Example: white is stored as -1, which is
                ' non-zero, so the item is painted white.
                If Val(sqlReaderTPForms("Color").ToString) <> 0 Then itmStatus.BackColor = Color.FromArgb(Val(sqlReaderTPForms("Color").ToString))
            End While
            sqlReaderTPForms.Close()
            ' Clearing the text here also empties the box after every add, update or delete, since
            ' those reload through this method.
            txtStatus.Text = ""
        Catch ex As Exception
            LogError(ex.Message, "cboDefineWorkStatusList_SelectedIndexChanged", True)
        Finally
            sqlCmdTPForms = Nothing
            ' Closing an already closed SqlDataReader does nothing, so this is harmless after the
            ' Close in the Try.
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub btnSetColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetColor.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            ' Add and update read the colour back from txtStatus.BackColor, so showing it on the
            ' box is what carries the choice into the save.
            clColor = ColorDialog1.Color
            txtStatus.BackColor = clColor
        End If
    End Sub

    Private Sub btnAddStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddStatus.Click
        Try
            ' Users who are read-only and not admins are turned away silently. The same check
            ' guards every write on this form.
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            ' A blank name, after trimming, is ignored without a message.
            If cboDefineWorkStatusList.SelectedIndex = -1 Or Trim(txtStatus.Text) = "" Then Exit Sub
            For Each itmStatus As ListViewItem In lstWorkStatusList.Items
                ' The duplicate check is case-insensitive and covers only the listed items of the
                ' current category. Example: "Active" already listed blocks "ACTIVE ".
                If UCase(itmStatus.Text) = UCase(Trim(txtStatus.Text)) Then
                    MsgBox("The status already exist in your list.", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Next
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand("Insert Into [Working Status](DedeductorAssesseeNo,DeducteeStatus,Status,Color) Values (@DeductorAssesseeNo,@DeducteeStatus,@Status,@Color)", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@DeducteeStatus", cboDefineWorkStatusList.SelectedIndex)
            sqlCmdTPForms.Parameters.AddWithValue("@Status", Trim(txtStatus.Text))
            ' The colour is whatever the status box shows. After any add or update the box is
            ' reset to white, so a status added without choosing a colour is stored as -1.
            sqlCmdTPForms.Parameters.AddWithValue("@Color", txtStatus.BackColor.ToArgb.ToString)
            sqlCmdTPForms.ExecuteNonQuery()
            txtStatus.BackColor = Color.White
            ' Reloading shows the new item in its place in the Status order and clears the text
            ' box.
            cboDefineWorkStatusList_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "btnAddStatus_Click", True)
        Finally
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Renames and recolours the selected status, also where it is already given.
    ''' </summary>
    Private Sub btnUpdateStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateStatus.Click
        Try
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            ' Update needs both a selected item, whose text is the old name, and a non-blank new
            ' name.
            If lstWorkStatusList.SelectedItems.Count = 0 Or Trim(txtStatus.Text) = "" Then
                MsgBox("Select the status to update and enter its new name.", MsgBoxStyle.Information)
                Exit Sub
            End If
            CheckDatabaseConnection()
            ' Both statements run in one command. The first renames and recolours the status
            ' within the chosen category. The second renames every matching WorkStatus of the
            ' organisation and has no DeducteeStatus condition.
            sqlCmdTPForms = New SqlCommand("Update [Working Status] Set Status=@Status,Color=@Color Where DedeductorAssesseeNo=@DeductorAssesseeNo And DeducteeStatus=@DeducteeStatus And Status=@OldStatus" & vbCrLf & _
                                           "Update [Work Status Info] Set WorkStatus=@Status Where DeductorAssesseeNo=@DeductorAssesseeNo And WorkStatus=@OldStatus", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@DeducteeStatus", cboDefineWorkStatusList.SelectedIndex)
            sqlCmdTPForms.Parameters.AddWithValue("@Status", Trim(txtStatus.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@OldStatus", lstWorkStatusList.SelectedItems(0).Text)
            ' The colour is always rewritten from the box, even if btnSetColor was not used for
            ' this update.
            sqlCmdTPForms.Parameters.AddWithValue("@Color", txtStatus.BackColor.ToArgb.ToString)
            sqlCmdTPForms.ExecuteNonQuery()
            txtStatus.BackColor = Color.White
            cboDefineWorkStatusList_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "btnUpdateStatus_Click", True)
        Finally
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            If lstWorkStatusList.SelectedItems.Count = 0 Then Exit Sub
            ' Only a Yes answer goes on; any other answer leaves the status in place.
            If MsgBox("Delete the status " & lstWorkStatusList.SelectedItems(0).Text & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            CheckDatabaseConnection()
            ' Only [Working Status] is touched. Rows of [Work Status Info] that carry this status
            ' keep it.
            sqlCmdTPForms = New SqlCommand("Delete From [Working Status] Where DedeductorAssesseeNo=@DeductorAssesseeNo And DeducteeStatus=@DeducteeStatus And Status=@Status", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@DeducteeStatus", cboDefineWorkStatusList.SelectedIndex)
            sqlCmdTPForms.Parameters.AddWithValue("@Status", lstWorkStatusList.SelectedItems(0).Text)
            sqlCmdTPForms.ExecuteNonQuery()
            cboDefineWorkStatusList_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub txtStatus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStatus.KeyPress
        ' Enter has character code 13, the same value as Keys.Enter. Handled stops the key from
        ' reaching the box, and the status is added as if the button had been clicked.
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            btnAddStatus_Click(sender, e)
        End If
    End Sub

#End Region

#Region "Customise lists"

    ''' <summary>
    ''' Chooses whose lists are customised: CustomiseStatus 1 to 5 in the order of the options,
    ''' and the item types each of them has.
    ''' </summary>
    Private Sub optDeductor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDeductor.Click, optDeductee.Click, optEmployee.Click, optPurchaser.Click, optOtherClient.Click
        ' Pending edits are saved before anything changes. At this point intCustomiseStatus and
        ' cboCustomiseOption1 still describe the previous list, so it is saved under its own
        ' status and type.
        If blnCustomiseListChanged Then btnSaveCustomiseList_Click(sender, e)
        cboCustomiseOption1.Items.Clear()
        If optDeductor.Checked Then
            intCustomiseStatus = 1
            cboCustomiseOption1.Items.Add("Group")
        ElseIf optDeductee.Checked Then
            intCustomiseStatus = 2
            cboCustomiseOption1.Items.AddRange(New Object() {"Group", "Ward"})
        ElseIf optEmployee.Checked Then
            intCustomiseStatus = 3
            cboCustomiseOption1.Items.AddRange(New Object() {"Group", "Employement Type", "Name Prefix"})
        ElseIf optPurchaser.Checked Then
            intCustomiseStatus = 4
            cboCustomiseOption1.Items.Add("Group")
        Else
            intCustomiseStatus = 5
            cboCustomiseOption1.Items.Add("Group")
        End If
        ' The combo was just cleared, so selecting index 0 always changes the index and raises its
        ' SelectedIndexChanged handler.
        cboCustomiseOption1.SelectedIndex = 0
        ' The flag is cleared after the selection, so the newly shown list starts unmarked.
        blnCustomiseListChanged = False
    End Sub

    ''' <summary>
    ''' Saves the list on view: the city/PIN, name prefix or employment type list of
    ''' sprCityPinList (told apart by its visible columns) or the customise list of the chosen
    ''' item type. The employment type list's three fixed types are not stored.
    ''' </summary>
    Private Sub btnSaveCustomiseList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveCustomiseList.Click
        Try
            ' Callers such as the option switch and the sheet Leave handler call this freely.
            ' Nothing is written unless an edit set the flag.
            If Not blnCustomiseListChanged Then Exit Sub
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            Cursor = Cursors.WaitCursor
            ' The visible column decides which list sprCityPinList holds, tested in this order:
            ' column 0 for city/PIN, then column 4 for name prefix, then column 2 for employment
            ' type.
            If sprCityPinList.Visible And sprCityPinList_Sheet1.Columns(0).Visible Then
                Dim cmdParams As New List(Of SqlParameter)
                ' One batch deletes the organisation's list and reinserts each filled row.
                ' Parameter names carry the row index so they stay unique, and SeqNo is the row
                ' number plus one. Example: with rows 0 and 2 filled, the SeqNo values are 1 and
                ' 3.
                StrSql = "Delete From [EnterPrize Pin Code List] Where DeductorAssesseeNo=@DeductorAssesseeNo"
                cmdParams.Add(New SqlParameter("@DeductorAssesseeNo", intDeductorAssesseeNo))
                ' NonEmptyRowCount runs to the last row that holds anything, so trailing blank
                ' rows are not visited.
                For i As Integer = 0 To sprCityPinList_Sheet1.NonEmptyRowCount - 1
                    If Trim(sprCityPinList_Sheet1.Cells(i, 0).Text) <> "" Then
                        StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Pin Code List](DeductorAssesseeNo,City,PinCode,SeqNo) Values (@DeductorAssesseeNo,@City" & i & ",@PinCode" & i & "," & (i + 1).ToString & ")"
                        cmdParams.Add(New SqlParameter("@City" & i, Trim(sprCityPinList_Sheet1.Cells(i, 0).Text)))
                        cmdParams.Add(New SqlParameter("@PinCode" & i, Trim(sprCityPinList_Sheet1.Cells(i, 1).Text)))
                    End If
                Next
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddRange(cmdParams.ToArray())
                sqlCmdTPForms.ExecuteNonQuery()
            ElseIf sprCityPinList.Visible And sprCityPinList_Sheet1.Columns(4).Visible Then
                ' Item column 4 with no code column, status 1, type "Name Prefix", from row 0.
                SaveCustomisedItems(sprCityPinList_Sheet1, 4, -1, 1, "Name Prefix", 0)
            ElseIf sprCityPinList.Visible And sprCityPinList_Sheet1.Columns(2).Visible Then
                ' Starting at row 3 skips rows 0 to 2, which hold the three fixed types. Example:
                ' the first stored type gets SeqNo 4, and its code comes from column 3.
                SaveCustomisedItems(sprCityPinList_Sheet1, 2, 3, 3, "Employement Type", 0)
            ElseIf grpOther.Visible And cboCustomiseOption1.SelectedIndex <> -1 Then
                ' For the Employement Type item the first three rows are skipped here too, the
                ' same as in the sprCityPinList case.
                SaveCustomisedItems(sprCustomiseList_Sheet1, 0, -1, intCustomiseStatus, cboCustomiseOption1.Text, IIf(cboCustomiseOption1.Text = "Employement Type", 3, 0))
            End If
            ' Reached only when the save succeeds; after a failure the flag stays set and the next
            ' call tries again.
            blnCustomiseListChanged = False
        Catch ex As Exception
            LogError(ex.Message, "btnSaveCustomiseList_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the organisation's items of one status and type with the sheet's, in sheet order
    ''' (SeqNo), from the given first row; an item code column of -1 stores none.
    ''' </summary>
    Private Sub SaveCustomisedItems(ByVal shtList As SheetView, ByVal intItemCol As Integer, ByVal intCodeCol As Integer, ByVal intStatus As Integer, ByVal strItemType As String, ByVal intFirstRow As Integer)
        ' The delete and all the inserts are joined into one command text and run by a single
        ' ExecuteNonQuery.
        Dim cmdParams As New List(Of SqlParameter)
        Dim strItems As String = "Delete From [EnterPrize Customised Items] Where DeductorAssesseeNo=@DeductorAssesseeNo And CustomiseStatus=@CustomiseStatus And CustomiseItemType=@CustomiseItemType"
        cmdParams.Add(New SqlParameter("@DeductorAssesseeNo", intDeductorAssesseeNo))
        cmdParams.Add(New SqlParameter("@CustomiseStatus", intStatus))
        cmdParams.Add(New SqlParameter("@CustomiseItemType", strItemType))
        ' SeqNo is the sheet row plus one, so the saved order is the order on screen, and blank
        ' rows are skipped while still counting.
        For i As Integer = intFirstRow To shtList.NonEmptyRowCount - 1
            If Trim(shtList.Cells(i, intItemCol).Text) <> "" Then
                strItems = strItems & vbCrLf & "Insert Into [EnterPrize Customised Items](DeductorAssesseeNo,CustomiseStatus,CustomiseItemType,CustomiseItem,SeqNo,ItemCode) " & _
                           "Values (@DeductorAssesseeNo,@CustomiseStatus,@CustomiseItemType,@Item" & i & "," & (i + 1).ToString & ",@Code" & i & ")"
                cmdParams.Add(New SqlParameter("@Item" & i, Trim(shtList.Cells(i, intItemCol).Text)))
                ' With a code column of -1, every item is stored with an empty ItemCode.
                cmdParams.Add(New SqlParameter("@Code" & i, If(intCodeCol = -1, "", Trim(shtList.Cells(i, intCodeCol).Text))))
            End If
        Next
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(strItems, cnTpForms)
        sqlCmdTPForms.Parameters.AddRange(cmdParams.ToArray())
        sqlCmdTPForms.ExecuteNonQuery()
    End Sub

    Private Sub btnCabcelCustomiseList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCabcelCustomiseList.Click
        ' Clearing the flag makes later calls to btnSaveCustomiseList_Click exit at once until
        ' something marks the list again.
        blnCustomiseListChanged = False
        grpCustomiseList.Visible = False
    End Sub

    ''' <summary>
    ''' Removes the whole list of the chosen item type.
    ''' </summary>
    Private Sub btnDeleteCustomiseSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCustomiseSection.Click
        Try
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            If cboCustomiseOption1.SelectedIndex = -1 Then Exit Sub
            If MsgBox("Delete the " & cboCustomiseOption1.Text & " list?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand("Delete From [EnterPrize Customised Items] Where DeductorAssesseeNo=@DeductorAssesseeNo And CustomiseStatus=@CustomiseStatus And CustomiseItemType=@CustomiseItemType", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@CustomiseStatus", intCustomiseStatus)
            ' The list removed is the one for the current intCustomiseStatus and the combo's item
            ' type text.
            sqlCmdTPForms.Parameters.AddWithValue("@CustomiseItemType", cboCustomiseOption1.Text)
            sqlCmdTPForms.ExecuteNonQuery()
            ' The flag is cleared before the refresh, so the sheet's old contents are not written
            ' back by a later save.
            blnCustomiseListChanged = False
            cboCustomiseOption1_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "btnDeleteCustomiseSection_Click", True)
        Finally
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        MoveCustomiseItem(-1)
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        MoveCustomiseItem(1)
    End Sub

    ''' <summary>
    ''' Swaps the active item with its neighbour, which changes the saved order (SeqNo).
    ''' </summary>
    Private Sub MoveCustomiseItem(ByVal intStep As Integer)
        Dim intRow As Integer = sprCustomiseList_Sheet1.ActiveRowIndex
        ' The target row must lie from 0 to the last non-empty row. Example: with 5 items, moving
        ' row 4 down gives 5 > 4, so nothing happens.
        If intRow + intStep < 0 Or intRow + intStep > sprCustomiseList_Sheet1.NonEmptyRowCount - 1 Then Exit Sub
        Dim strItem As String = sprCustomiseList_Sheet1.Cells(intRow, 0).Text
        ' Only column 0 is swapped; any other columns of the two rows stay where they are.
        sprCustomiseList_Sheet1.Cells(intRow, 0).Text = sprCustomiseList_Sheet1.Cells(intRow + intStep, 0).Text
        sprCustomiseList_Sheet1.Cells(intRow + intStep, 0).Text = strItem
        ' The active cell follows the moved item, so repeated clicks keep moving the same item.
        sprCustomiseList_Sheet1.SetActiveCell(intRow + intStep, 0)
        blnCustomiseListChanged = True
    End Sub

    Private Sub InsertRowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertRowsToolStripMenuItem.Click
        ' SourceControl is the control the context menu was opened on. Only spreadsheets are
        ' handled, and the sheet is then marked changed for its save.
        If TypeOf ContextMenuStrip1.SourceControl Is FpSpread Then
            AddRowToSpread(ContextMenuStrip1.SourceControl, CType(ContextMenuStrip1.SourceControl, FpSpread).ActiveSheet.ActiveRowIndex)
            MarkListChanged(ContextMenuStrip1.SourceControl)
        End If
    End Sub

    Private Sub DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DToolStripMenuItem.Click
        If TypeOf ContextMenuStrip1.SourceControl Is FpSpread Then
            DeleteRowFromSpread(ContextMenuStrip1.SourceControl, CType(ContextMenuStrip1.SourceControl, FpSpread).ActiveSheet.ActiveRowIndex)
            MarkListChanged(ContextMenuStrip1.SourceControl)
        End If
    End Sub

    ''' <summary>
    ''' Sets the changed flag the save of that sheet checks.
    ''' </summary>
    Private Sub MarkListChanged(ByVal sprList As Object)
        ' These are reference comparisons. sprCityPinList shares the customise flag because
        ' btnSaveCustomiseList_Click saves both sheets. Any other sheet sets no flag.
        If sprList Is sprDefinedEmployeeLevels Then
            blnLevelChanged = True
        ElseIf sprList Is sprDefinedEmpClass Then
            blnDepartmentChanged = True
        ElseIf sprList Is sprDesignation Then
            blnDesignationChanged = True
        ElseIf sprList Is sprCustomiseList Or sprList Is sprCityPinList Then
            blnCustomiseListChanged = True
        ElseIf sprList Is sprBankList Then
            blnBankDetailsChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Leaving the bank sheet stores its banks for the organisation, bound and new rows alike.
    ''' </summary>
    Private Sub sprBankList_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprBankList.Leave
        Try
            If Not blnBankDetailsChanged Then Exit Sub
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            Dim cmdParams As New List(Of SqlParameter)
            StrSql = "Delete From [BankMaster] Where DeductorAssesseeNo=@DeductorAssesseeNo"
            cmdParams.Add(New SqlParameter("@DeductorAssesseeNo", intDeductorAssesseeNo))
            ' Every row of the sheet is visited. Rows with a blank bank name in column 1 are
            ' skipped, and column 0 is not stored.
            For i As Integer = 0 To sprBankList_Sheet1.RowCount - 1
                If Trim(sprBankList_Sheet1.Cells(i, 1).Text) <> "" Then
                    StrSql = StrSql & vbCrLf & "Insert Into [BankMaster](DeductorAssesseeNo,BankName,BranchName,BSRCode,MICRCode,IFSC,ECS) Values (@DeductorAssesseeNo,@Bank" & i & _
                             ",@Branch" & i & ",@BSR" & i & ",@MICR" & i & ",@IFSC" & i & ",@ECS" & i & ")"
                    cmdParams.Add(New SqlParameter("@Bank" & i, Trim(sprBankList_Sheet1.Cells(i, 1).Text)))
                    cmdParams.Add(New SqlParameter("@Branch" & i, Trim(sprBankList_Sheet1.Cells(i, 2).Text)))
                    cmdParams.Add(New SqlParameter("@BSR" & i, Trim(sprBankList_Sheet1.Cells(i, 3).Text)))
                    cmdParams.Add(New SqlParameter("@MICR" & i, Trim(sprBankList_Sheet1.Cells(i, 4).Text)))
                    cmdParams.Add(New SqlParameter("@IFSC" & i, Trim(sprBankList_Sheet1.Cells(i, 5).Text)))
                    ' A checked ECS box stores 1. An unchecked or empty cell stores 0.
                    cmdParams.Add(New SqlParameter("@ECS" & i, IIf(sprBankList_Sheet1.Cells(i, 6).Value = True, 1, 0)))
                End If
            Next
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddRange(cmdParams.ToArray())
            sqlCmdTPForms.ExecuteNonQuery()
            ' The flag is cleared only after the batch succeeds, so a failed save is tried again
            ' on the next Leave.
            blnBankDetailsChanged = False
        Catch ex As Exception
            LogError(ex.Message, "sprBankList_Leave", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub sprCustomiseList_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprCustomiseList.Leave
        ' Leaving the sheet saves through the same path as the button, which exits unless the list
        ' was marked changed.
        btnSaveCustomiseList_Click(sender, e)
    End Sub

#End Region

#Region "Sheets"

    Private Sub sprCustomiseList_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprCustomiseList.EditChange, sprCityPinList.EditChange, _
            sprDefinedEmpClass.EditChange, sprDefinedEmpClass.ButtonClicked, sprDefinedEmployeeLevels.EditChange, sprDesignation.EditChange, sprDesignation.ComboCloseUp
        ' ButtonClicked and ComboCloseUp are included so that clicking a cell button on the
        ' department sheet, or picking from a cell combo on the designation sheet, also marks the
        ' sheet, not only typing.
        MarkListChanged(sender)
    End Sub

    ''' <summary>
    ''' Advancing past the last row adds a row, so entry can go on.
    ''' </summary>
    Private Sub sprCustomiseList_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprCustomiseList.Advance, sprDefinedEmpClass.Advance, _
            sprDefinedEmployeeLevels.Advance, sprDesignation.Advance
        Dim shtList As SheetView = CType(sender, FpSpread).ActiveSheet
        ' A row is added only on a forward move from the last row. Example: in a 27-row sheet,
        ' advancing from row 26 makes 28 rows.
        If e.AdvanceNext And shtList.ActiveRowIndex = shtList.RowCount - 1 Then shtList.RowCount = shtList.RowCount + 1
    End Sub

    ''' <summary>
    ''' Enter moves one column right and wraps to the next row; Ctrl+F and N search the sheet,
    ''' as on the agency sheet. Typing on the bank sheet marks it changed.
    ''' </summary>
    Private Sub sprCustomiseList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprCustomiseList.KeyDown, sprCityPinList.KeyDown, sprBankList.KeyDown, _
            sprDefinedEmpClass.KeyDown, sprDefinedEmployeeLevels.KeyDown, sprDesignation.KeyDown
        ' Errors in any step are ignored, and the handler goes on with the next statement.
        On Error Resume Next
        Dim shtList As SheetView = CType(sender, FpSpread).ActiveSheet
        Dim intRow As Integer = shtList.ActiveRowIndex
        Dim intCol As Integer = shtList.ActiveColumnIndex
        If e.KeyCode = Keys.Enter Then
            ' From the last column, Enter wraps to column 0 of the next row. Example: with 3
            ' columns, Enter at row 5, column 2 moves to row 6, column 0.
            If intCol >= shtList.ColumnCount - 1 Then
                shtList.SetActiveCell(intRow + 1, 0)
            Else
                shtList.SetActiveCell(intRow, intCol + 1)
            End If
        ElseIf e.Modifiers = Keys.Control And e.KeyCode = Keys.F Then
            ' Ctrl+F clears the stored search string before searching, while Ctrl+N leaves it as
            ' it is.
            frmTaxProMainForm.strSearchString = ""
            SearchInSpreadSheet(sender, Keys.F)
        ElseIf e.Modifiers = Keys.Control And e.KeyCode = Keys.N Then
            SearchInSpreadSheet(sender, Keys.N)
        ElseIf sender Is sprBankList And e.Modifiers = Keys.None And e.KeyCode <> Keys.Tab And (e.KeyCode < Keys.PageUp Or e.KeyCode > Keys.Down) Then
            blnBankDetailsChanged = True
        End If
    End Sub

#End Region

    Private Sub btnOptions_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddStatus.MouseHover, btnCabcelCustomiseList.MouseHover, btnCancel.MouseHover, _
            btnDelete.MouseHover, btnLogo.MouseHover, btnOk.MouseHover, btnSaveCustomiseList.MouseHover, btnUpdateStatus.MouseHover
        ' The hover and leave effects come from frmAttaindenceRegForm and apply only when the
        ' colour theme is on.
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(sender)
    End Sub

    Private Sub btnOptions_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddStatus.MouseLeave, btnCabcelCustomiseList.MouseLeave, btnCancel.MouseLeave, _
            btnDelete.MouseLeave, btnLogo.MouseLeave, btnOk.MouseLeave, btnSaveCustomiseList.MouseLeave, btnUpdateStatus.MouseLeave
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(sender)
    End Sub

End Class
