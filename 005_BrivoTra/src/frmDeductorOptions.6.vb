' Event handlers for the deductor options form: they load recruitment agency or contractor rows,
' bank master rows, city and pin codes, name prefixes and employment types into FarPoint Spread
' grids for the current intDeductorAssesseeNo, and they fold or unfold the settings panels. Every
' query goes through the shared StrSql, sqlCmdTPForms and sqlReaderTPForms on the open cnTpForms
' connection, and the Finally blocks reset those fields. sprCityPinList is one grid with three
' views: city and pin (columns 0–1), employment type (2–3) and name prefix (4). Each loader shows
' only its own columns and clears only its own columns. sprCityPinList, sprBankList and grpOther
' share one area, and only one of them is made visible at a time. Grid edits set
' blnRecruitementDetailChanged, a reload clears it, and leaving the grid saves when it is set.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class frmDeductorOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the contractor grid from RecruitementAgencyDetails for the selected recruitment type
    ''' and renames the first column header to match.
    ''' </summary>
    Private Sub cboRecruitementType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRecruitementType.SelectedIndexChanged
        Try
            ' With nothing selected, the grid is left as it was and no query runs.
            If cboRecruitementType.SelectedIndex = -1 Then Exit Sub
            ' Setting the row count to 0 first discards every old row, so no cell text from the
            ' previous type survives once the sheet is set back to 10 blank rows.
            sprContractorDetails_Sheet1.RowCount = 0
            sprContractorDetails_Sheet1.RowCount = 10
            Dim intRow As Integer = 0
            StrSql = "Select * From [RecruitementAgencyDetails] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            ' Index 0 filters to Agency rows and index 1 to Contractor rows; any other index adds
            ' no RGroup filter and leaves the header label unchanged.
            Select Case cboRecruitementType.SelectedIndex
                Case 0
                    StrSql = StrSql & " And RGroup='Agency'"
                    sprContractorDetails_Sheet1.Columns(0).Label = "Name Of Agency"
                Case 1
                    StrSql = StrSql & " And RGroup='Contractor'"
                    sprContractorDetails_Sheet1.Columns(0).Label = "Contractor Name"
            End Select
            StrSql = StrSql & " Order By Name DESC"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' A CommandTimeout of 0 means the command waits without limit instead of failing after
            ' the default 30 seconds.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                Do While sqlReaderTPForms.Read
                    ' The sheet grows one row at a time when the write position reaches the last
                    ' row, so a blank row always stays at the bottom. For example, with 10 rows,
                    ' writing the 10th record (index 9) grows the sheet to 11, leaving row 10
                    ' empty.
                    If intRow >= sprContractorDetails_Sheet1.RowCount - 1 Then sprContractorDetails_Sheet1.RowCount = sprContractorDetails_Sheet1.RowCount + 1
                    ' IIf evaluates both branches, so the reader item is fetched even for nulls;
                    ' DBNull values become empty text so a cell never shows a null marker.
                    sprContractorDetails_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Name")) = True, "", sqlReaderTPForms.Item("Name"))
                    sprContractorDetails_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Addr1")) = True, "", sqlReaderTPForms.Item("Addr1"))
                    sprContractorDetails_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Addr2")) = True, "", sqlReaderTPForms.Item("Addr2"))
                    sprContractorDetails_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Addr3")) = True, "", sqlReaderTPForms.Item("Addr3"))
                    sprContractorDetails_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("City")) = True, "", sqlReaderTPForms.Item("City"))
                    sprContractorDetails_Sheet1.Cells(intRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("District")) = True, "", sqlReaderTPForms.Item("District"))
                    sprContractorDetails_Sheet1.Cells(intRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("State")) = True, "", sqlReaderTPForms.Item("State"))
                    sprContractorDetails_Sheet1.Cells(intRow, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PinCode")) = True, "", sqlReaderTPForms.Item("PinCode"))
                    sprContractorDetails_Sheet1.Cells(intRow, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Email")) = True, "", sqlReaderTPForms.Item("Email"))
                    sprContractorDetails_Sheet1.Cells(intRow, 9).Text = IIf(IsDBNull(sqlReaderTPForms.Item("CellNo")) = True, "", sqlReaderTPForms.Item("CellNo"))
                    intRow = intRow + 1
                Loop
            End If
            sqlReaderTPForms.Close()
        Catch ex As Exception
            LogError(ex.Message, "cboRecruitementType_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
            ' The change flag is cleared after every reload, even a failed one, so text loaded
            ' here is not saved back when the grid is left unless the user edits again.
            blnRecruitementDetailChanged = False
        End Try
    End Sub

    ''' <summary>
    ''' Opens the customise-list panel: it reloads the bank master into sprBankList, shows the
    ''' other-options view and stretches the group over the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomize.Click
        Try
            ' Clears the customise-list change flag before anything is reloaded.
            blnCustomiseListChanged = False
            ' The old adapter is dropped and the dataset cleared first; otherwise Fill would add
            ' the bank rows again beneath the existing ones in BankDetails.
            adBankList = Nothing
            dsBankList.Clear()
            ' Rows whose bank name is null or a single space are excluded, so only named banks
            ' appear, sorted alphabetically.
            StrSql = "Select DeductorAssesseeNo,BankName,BranchName,BSRCode,MICRCode,IFSC,ECS From [BankMaster] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And BankName Is Not Null And BankName <> ' '  Order By BankName"
            adBankList = New Data.SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adBankList.Fill(dsBankList, "BankDetails")
            sprBankList.DataSource = dsBankList
            ' The sheet columns are bound to the dataset columns in query order. Column 0 holds
            ' DeductorAssesseeNo and is hidden because it only tags the row.
            sprBankList_Sheet1.Columns(0).DataField = dsBankList.Tables(0).Columns(0).ColumnName
            sprBankList_Sheet1.Columns(0).Visible = False
            sprBankList_Sheet1.Columns(1).DataField = dsBankList.Tables(0).Columns(1).ColumnName
            sprBankList_Sheet1.Columns(2).DataField = dsBankList.Tables(0).Columns(2).ColumnName
            sprBankList_Sheet1.Columns(3).DataField = dsBankList.Tables(0).Columns(3).ColumnName
            sprBankList_Sheet1.Columns(4).DataField = dsBankList.Tables(0).Columns(4).ColumnName
            sprBankList_Sheet1.Columns(5).DataField = dsBankList.Tables(0).Columns(5).ColumnName
            sprBankList_Sheet1.Columns(6).DataField = dsBankList.Tables(0).Columns(6).ColumnName
            ' The ECS column is shown as a centred check box rather than raw text.
            sprBankList_Sheet1.Columns(6).CellType = New CheckBoxCellType()
            sprBankList_Sheet1.Columns(6).HorizontalAlignment = CellHorizontalAlignment.Center
            ' Adds 20 unbound blank rows after the last filled row so new banks can be typed in
            ' below the bound data.
            sprBankList_Sheet1.AddUnboundRows(sprBankList_Sheet1.NonEmptyRowCount, 20)
            ' Opens on the other-options view, which also selects and runs the deductor option.
            lblOtherOption_Click(sender, e)
            grpCustomiseList.Visible = True
            grpCustomiseList.BringToFront()
            grpCustomiseList.Left = 2
            grpCustomiseList.Top = 1
            grpCustomiseList.Width = 787
            grpCustomiseList.Height = 637
        Catch ex As Exception
            LogError(ex.Message, "Button1_Click", True)
        Finally
            StrSql = Nothing
            ' This method uses no reader itself; the Finally block closes any reader still open
            ' from an earlier handler.
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the bank grid and hides the two views that share its area.
    ''' </summary>
    Private Sub lblBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBank.Click
        sprCityPinList.Visible = False
        grpOther.Visible = False
        sprBankList.Visible = True
        sprBankList.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows a hand cursor while the pointer is over the clickable label; the leave handler
    ''' restores the default cursor.
    ''' </summary>
    Private Sub lblBank_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBank.MouseHover
        lblBank.Cursor = Cursors.Hand
    End Sub

    Private Sub lblBank_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBank.MouseLeave
        lblBank.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the shared list grid with the deductor's city and pin code pairs in SeqNo order and
    ''' shows only those two columns.
    ''' </summary>
    Private Sub lblCityPin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCityPin.Click
        Try
            sprBankList.Visible = False
            grpOther.Visible = False
            ' Clears only columns 0 and 1 (two columns from 0) down to the last non-empty row, so
            ' employment-type and prefix data in the hidden columns stay in the sheet.
            sprCityPinList_Sheet1.ClearRange(0, 0, sprCityPinList_Sheet1.NonEmptyRowCount, 2, True)
            sprCityPinList_Sheet1.Columns(2, 3).Visible = False
            sprCityPinList_Sheet1.Columns(4).Visible = False
            sprCityPinList_Sheet1.Columns(0, 1).Visible = True
            Dim intRowIndex As Integer = 0
            StrSql = "Select City,PinCode From [EnterPrize Pin Code List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " Order By SeqNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Resets the sheet to 50 blank rows before loading.
            sprCityPinList_Sheet1.RowCount = 0
            sprCityPinList_Sheet1.RowCount = 50
            If sqlReaderTPForms.HasRows = True Then
                Do While sqlReaderTPForms.Read
                    ' Unlike the other loaders, this one grows only when the index reaches
                    ' RowCount itself, so no spare blank row is kept. For example, exactly 50
                    ' records fill rows 0–49 with none left empty.
                    If intRowIndex >= sprCityPinList_Sheet1.RowCount Then sprCityPinList_Sheet1.RowCount = sprCityPinList_Sheet1.RowCount + 1
                    sprCityPinList_Sheet1.Cells(intRowIndex, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item(0)) = True, "", sqlReaderTPForms.Item(0))
                    sprCityPinList_Sheet1.Cells(intRowIndex, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item(1)) = True, "", sqlReaderTPForms.Item(1))
                    intRowIndex = intRowIndex + 1
                Loop
            End If
            sprCityPinList.Visible = True
            sprCityPinList.BringToFront()
            sprCityPinList_Sheet1.SetActiveCell(0, 0)
        Catch ex As Exception
            LogError(ex.Message, "lblCityPin_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub lblCityPin_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCityPin.MouseHover
        lblCityPin.Cursor = Cursors.Hand
    End Sub

    Private Sub lblCityPin_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCityPin.MouseLeave
        lblCityPin.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Switches to the other-options group and starts it on the deductor option.
    ''' </summary>
    Private Sub lblOtherOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOtherOption.Click
        sprCityPinList.Visible = False
        sprBankList.Visible = False
        grpOther.Visible = True
        grpOther.BringToFront()
        optDeductor.Checked = True
        ' Setting Checked does not raise Click, so the click handler is called directly to load
        ' the deductor option's contents.
        optDeductor_Click(sender, e)
    End Sub

    Private Sub lblOtherOption_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOtherOption.MouseHover
        lblOtherOption.Cursor = Cursors.Hand
    End Sub

    Private Sub lblOtherOption_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOtherOption.MouseLeave
        lblOtherOption.Cursor = Cursors.Default
    End Sub

    Private Sub chkRoundAllowanceInPayscale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoundAllowanceInPayscale.CheckedChanged
    End Sub

    Private Sub chkRoundAllowances_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoundAllowances.CheckedChanged
    End Sub

    Private Sub sprDefinedEmpClass_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDefinedEmpClass.CellClick
    End Sub

    ''' <summary>
    ''' The hover and leave effects are applied only when the colour theme is on, using helpers on
    ''' frmAttaindenceRegForm.
    ''' </summary>
    Private Sub btnCustomize_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustomize.MouseHover
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(btnCustomize)
    End Sub

    Private Sub btnCustomize_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustomize.MouseLeave
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnCustomize)
    End Sub

    ''' <summary>
    ''' Any cell edit marks the contractor details as changed; the Leave handler reads this flag.
    ''' </summary>
    Private Sub sprContractorDetails_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprContractorDetails.EditChange
        blnRecruitementDetailChanged = True
    End Sub

    ''' <summary>
    ''' Ctrl+F starts a new search in the contractor grid and Ctrl+N goes to the next match; On
    ''' Error Resume Next skips any error raised while searching.
    ''' </summary>
    Private Sub sprContractorDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprContractorDetails.KeyDown
        On Error Resume Next
        ' Modifiers must equal Control exactly, so adding Shift or Alt to the keys does not start
        ' a search.
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                ' The shared search string is cleared only for Ctrl+F, so Ctrl+N keeps searching
                ' for the same text.
                frmTaxProMainForm.strSearchString = ""
                SearchInSpreadSheet(sprContractorDetails, Keys.F)
            End If
        End If
        If e.Modifiers = Keys.Control And e.KeyCode = Keys.N Then
            SearchInSpreadSheet(sprContractorDetails, Keys.N)
        End If
    End Sub

    ''' <summary>
    ''' Saves the recruitment details when the grid loses focus, but only if a cell was edited since
    ''' the last load.
    ''' </summary>
    Private Sub sprContractorDetails_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprContractorDetails.Leave
        If blnRecruitementDetailChanged Then SaveRecruitementDetails()
    End Sub

    ''' <summary>
    ''' Shows the name-prefix view of the shared grid (column 4 only) and loads the deductor's
    ''' active Name Prefix items.
    ''' </summary>
    Private Sub lblNamePrefix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNamePrefix.Click
        ' An uninitialised Integer is 0, so filling starts at the top row.
        Dim intRowIndex As Integer
        Try
            Cursor = Cursors.WaitCursor
            sprCityPinList_Sheet1.Columns(0, 1).Visible = False
            sprCityPinList_Sheet1.Columns(2, 3).Visible = False
            sprCityPinList_Sheet1.Columns(4).Visible = True
            ' Clears only column 4, so the city, pin and employment data in the hidden columns
            ' stay in place.
            sprCityPinList_Sheet1.ClearRange(0, 4, sprCityPinList_Sheet1.NonEmptyRowCount, 1, True)
            sprCityPinList.Visible = True
            grpOther.Visible = False
            sprBankList.Visible = False
            StrSql = "Select * From [EnterPrize Customised Items] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And CustomiseStatus=1 And CustomiseItemType='Name Prefix' Order By SeqNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                Do While sqlReaderTPForms.Read
                    ' The row count is not reset here, so the sheet keeps its current size and
                    ' grows only when a value would land in the last row.
                    If intRowIndex >= sprCityPinList_Sheet1.RowCount - 1 Then sprCityPinList_Sheet1.RowCount = sprCityPinList_Sheet1.RowCount + 1
                    sprCityPinList_Sheet1.Cells(intRowIndex, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("CustomiseItem")) = True, "", sqlReaderTPForms.Item("CustomiseItem"))
                    intRowIndex = intRowIndex + 1
                Loop
            Else
                intRowIndex = 0
                If intRowIndex >= sprCityPinList_Sheet1.RowCount - 1 Then sprCityPinList_Sheet1.RowCount = sprCityPinList_Sheet1.RowCount + 1
                sprCityPinList_Sheet1.Cells(intRowIndex, 4).Text = "Mr."
                intRowIndex = intRowIndex + 1
                If intRowIndex >= sprCityPinList_Sheet1.RowCount - 1 Then sprCityPinList_Sheet1.RowCount = sprCityPinList_Sheet1.RowCount + 1
                sprCityPinList_Sheet1.Cells(intRowIndex, 4).Text = "Mrs."
                intRowIndex = intRowIndex + 1
                If intRowIndex >= sprCityPinList_Sheet1.RowCount - 1 Then sprCityPinList_Sheet1.RowCount = sprCityPinList_Sheet1.RowCount + 1
                sprCityPinList_Sheet1.Cells(intRowIndex, 4).Text = "Miss"
                intRowIndex = intRowIndex + 1
                If intRowIndex >= sprCityPinList_Sheet1.RowCount - 1 Then sprCityPinList_Sheet1.RowCount = sprCityPinList_Sheet1.RowCount + 1
                sprCityPinList_Sheet1.Cells(intRowIndex, 4).Text = "Master"
                intRowIndex = intRowIndex + 1
                If intRowIndex >= sprCityPinList_Sheet1.RowCount - 1 Then sprCityPinList_Sheet1.RowCount = sprCityPinList_Sheet1.RowCount + 1
                sprCityPinList_Sheet1.Cells(intRowIndex, 4).Text = "Dr."
            End If
            sqlReaderTPForms.Close()
            sprCityPinList_Sheet1.SetActiveCell(0, 4)
        Catch ex As Exception
            LogError(ex.Message, "lblNamePrefix_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shows the employment-type view (item in column 2, code in column 3) and loads the items
    ''' stored with CustomiseStatus 3 for this deductor.
    ''' </summary>
    Private Sub lblEMployeeType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEMployeeType.Click
        Cursor = Cursors.WaitCursor
        sprCityPinList_Sheet1.Columns(0, 1).Visible = False
        sprCityPinList_Sheet1.Columns(2, 3).Visible = True
        sprCityPinList_Sheet1.Columns(4).Visible = False
        ' Clears columns 2 and 3 down to the last non-empty row, leaving the other views' columns
        ' untouched.
        sprCityPinList_Sheet1.ClearRange(0, 2, sprCityPinList_Sheet1.NonEmptyRowCount, 2, True)
        sprCityPinList.Visible = True
        grpOther.Visible = False
        sprBankList.Visible = False
        StrSql = "Select * From [EnterPrize Customised Items] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And CustomiseStatus=3 And CustomiseItemType='Employement Type' Order By SeqNo "
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        Dim intRowIndex As Integer
        If sqlReaderTPForms.HasRows = True Then
            Do While sqlReaderTPForms.Read
                If intRowIndex >= sprCityPinList_Sheet1.RowCount - 1 Then sprCityPinList_Sheet1.RowCount = sprCityPinList_Sheet1.RowCount + 1
                sprCityPinList_Sheet1.Cells(intRowIndex, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("CustomiseItem")) = True, "", sqlReaderTPForms.Item("CustomiseItem"))
                sprCityPinList_Sheet1.Cells(intRowIndex, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ItemCode")) = True, "", sqlReaderTPForms.Item("ItemCode"))
                intRowIndex = intRowIndex + 1
            Loop
        Else
            intRowIndex = 0
            If intRowIndex >= sprCityPinList_Sheet1.RowCount - 1 Then sprCityPinList_Sheet1.RowCount = sprCityPinList_Sheet1.RowCount + 1
            sprCityPinList_Sheet1.Cells(intRowIndex, 2).Text = "On Payroll"
            sprCityPinList_Sheet1.Cells(intRowIndex, 3).Text = "P"
            intRowIndex = intRowIndex + 1
            If intRowIndex >= sprCityPinList_Sheet1.RowCount - 1 Then sprCityPinList_Sheet1.RowCount = sprCityPinList_Sheet1.RowCount + 1
            sprCityPinList_Sheet1.Cells(intRowIndex, 2).Text = "On Dailywages"
            sprCityPinList_Sheet1.Cells(intRowIndex, 3).Text = "D"
            intRowIndex = intRowIndex + 1
            If intRowIndex >= sprCityPinList_Sheet1.RowCount - 1 Then sprCityPinList_Sheet1.RowCount = sprCityPinList_Sheet1.RowCount + 1
            sprCityPinList_Sheet1.Cells(intRowIndex, 2).Text = "On Contract"
            sprCityPinList_Sheet1.Cells(intRowIndex, 3).Text = "C"
        End If
        sqlReaderTPForms.Close()
        sprCityPinList_Sheet1.SetActiveCell(0, 2)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' These hover handlers set the form's cursor, not the label's, so the hand cursor shows over
    ''' the whole form until the pointer leaves the label.
    ''' </summary>
    Private Sub lblEMployeeType_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEMployeeType.MouseHover
        Cursor = Cursors.Hand
    End Sub

    Private Sub lblEMployeeType_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEMployeeType.MouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub lblNamePrefix_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNamePrefix.MouseHover
        Cursor = Cursors.Hand
    End Sub

    Private Sub lblNamePrefix_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNamePrefix.MouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The customise list is saved each time the shared grid loses focus, whichever of its three
    ''' views is showing.
    ''' </summary>
    Private Sub sprCityPinList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprCityPinList.LostFocus
        btnSaveCustomiseList_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the copy-settings form without blocking this one.
    ''' </summary>
    Private Sub btnCOpyOrganosationSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOpyOrganosationSettings.Click
        frmCopyOrganisationSettings.Show()
    End Sub

    Private Sub btnCOpyOrganosationSettings_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOpyOrganosationSettings.MouseHover
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(btnCOpyOrganosationSettings)
    End Sub

    Private Sub btnCOpyOrganosationSettings_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOpyOrganosationSettings.MouseLeave
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnCOpyOrganosationSettings)
    End Sub

    ''' <summary>
    ''' Sets the tooltip font and colours on every fetch; only column 0 is given a custom hint, and
    ''' other columns keep the tip text the event supplies.
    ''' </summary>
    Private Sub sprDefinedEmpClass_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprDefinedEmpClass.TextTipFetch
        Dim intCurrCol As Integer
        e.ShowTip = True
        e.View.TextTipAppearance.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        e.View.TextTipAppearance.BackColor = Color.Honeydew
        e.View.TextTipAppearance.ForeColor = Color.BlueViolet
        intCurrCol = e.Column
        Select Case intCurrCol
            Case 0
                e.TipText = "In case of Government Organisation define the Level or Grades as per the Grade Pay ."
        End Select
    End Sub

    ''' <summary>
    ''' The leading "-" or "+" in the header text records whether the panel is open: "-" means open,
    ''' so a click collapses the panel to its 20-pixel header; otherwise the click expands it to 111
    ''' pixels.
    ''' </summary>
    Private Sub Label20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label20.Click
        If Strings.Left(Label20.Text, 1) = "-" Then
            Panel2.Size = New Size(314, 20)
            Label20.Text = "+ Employee"
        Else
            Panel2.Size = New Size(314, 111)
            Label20.Text = "- Employee"
        End If
        ReLocatethePanels()
    End Sub

    Private Sub Label21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label21.Click
        If Strings.Left(Label21.Text, 1) = "-" Then
            Panel3.Size = New Size(336, 20)
            ' The doubled && shows as a single ampersand, because a label reads a single & as a
            ' mnemonic marker.
            Label21.Text = "+ Payroll && Leave Management"
        Else
            ' Both branches expand the panel to the same 451-pixel height.
            If cboFormulaDefinitionOption.Visible = False Then
                Panel3.Size = New Size(336, 451)
            Else
                Panel3.Size = New Size(336, 451)
            End If
            Label21.Text = "- Payroll && Leave Management"
        End If
        ReLocatethePanels()
    End Sub

    Private Sub Label22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label22.Click
        If Strings.Left(Label22.Text, 1) = "-" Then
            Panel4.Size = New Size(336, 20)
            Label22.Text = "+ Attendance"
        Else
            Panel4.Size = New Size(336, 313)
            Label22.Text = "- Attendance"
        End If
        ReLocatethePanels()
    End Sub

    Private Sub Label23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label23.Click
        If Strings.Left(Label23.Text, 1) = "-" Then
            Panel5.Size = New Size(314, 20)
            Label23.Text = "+ Payslip && Pay Report"
        Else
            Panel5.Size = New Size(314, 215)
            Label23.Text = "- Payslip && Pay Report"
        End If
        ReLocatethePanels()
    End Sub

    ''' <summary>
    ''' Stacks Panels 3, 4 and 5 under Panel 2 from their current heights, after any panel is folded
    ''' or unfolded. The Y positions use only the summed heights plus 5 and ignore Panel 2's own
    ''' Top, and only one 5-pixel gap is added in total. For example, with heights 20, 451 and 20,
    ''' Panel 3 goes to Y=25, Panel 4 to Y=476 and Panel 5 to Y=496, each touching the one above.
    ''' </summary>
    Private Sub ReLocatethePanels()
        Panel3.Location = New Point(Panel2.Location.X, Panel2.Height + 5)
        Panel4.Location = New Point(Panel3.Location.X, Panel3.Height + Panel2.Height + 5)
        Panel5.Location = New Point(Panel4.Location.X, Panel3.Height + Panel2.Height + Panel4.Height + 5)
    End Sub
End Class
