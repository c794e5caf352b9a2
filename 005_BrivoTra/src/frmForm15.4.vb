Partial Public Class frmForm15
    Inherits System.Windows.Forms.Form

    Private Sub LoadForm5info()
        Try
            Dim arrMode(3) As String
            Dim intRow As Integer
            ' The combo text must hold at least two hyphens. Part 0 is the serial number and part
            ' 2 is the branch list. With fewer parts, the index into arrMode throws and the Catch
            ' handles it.
            arrMode = Split(cboChallanList1.Text, "-")

            Me.Cursor = Cursors.WaitCursor
            ' The LEFT JOIN returns the basic info row even when the return has no employees. The
            ' employee columns then come back as DBNull, so row 0 of the grid is written blank.
            StrSql = "Select A.*,B.* From " & _
                    "[Form No 5 Basic Info] A " & _
                    "LEFT JOIN " & _
                    "(Select * From [Form No 5 Info] Where  FormSrNo=@FormSrNo) B " & _
                    "On A.FormSrNo=B.FormSrNo Where " & _
                    " A.FormSrNo=@FormSrNo"

            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FormSrNo", arrMode(0).ToString.Trim)
            ' A timeout of 0 lets the query wait without limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' The branch list comes from the combo text, not from the query, so it is set even
            ' when no row is found.
            txtBranchList.Text = arrMode(2).ToString.Trim
            If sqlReaderTPForms.HasRows Then
                Do While sqlReaderTPForms.Read()
                    ' Keeps one empty row after the last filled row. With RowCount 10, writing row
                    ' 9 first grows the sheet to 11, so row 10 stays blank.
                    If intRow >= sprEmpInfo_Sheet1.RowCount - 1 Then
                        sprEmpInfo_Sheet1.RowCount = sprEmpInfo_Sheet1.RowCount + 1
                    End If

                    ' Every joined row carries the same basic info, so these fields are rewritten
                    ' once per employee row and end with the values of the last row.
                    txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentName")), "", sqlReaderTPForms("EstablishmentName"))
                    txtEstablishmentAddr.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentAddr")), "", sqlReaderTPForms("EstablishmentAddr"))
                    txtCodeNo.Text = IIf(IsDBNull(sqlReaderTPForms("CodeNo")), "", sqlReaderTPForms("CodeNo"))
                    txtGroupCode.Text = IIf(IsDBNull(sqlReaderTPForms("GroupCode")), "", sqlReaderTPForms("GroupCode"))
                    mskVerificationDate.Text = IIf(IsDBNull(sqlReaderTPForms("VerificationDate")), "", sqlReaderTPForms("VerificationDate"))

                    cboRegionOffice.Text = IIf(IsDBNull(sqlReaderTPForms("RegionCode")), "", sqlReaderTPForms("RegionCode"))

                    ' The grid column order is fixed, 0 to 20. The save code and the report layout
                    ' read the cells by these positions.
                    sprEmpInfo_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms("AccountNo")), "", sqlReaderTPForms("AccountNo"))                              'Employee code
                    sprEmpInfo_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms("EmployeeName")), "", sqlReaderTPForms("EmployeeName"))                        'Emp Name
                    sprEmpInfo_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("FatherName")), "", sqlReaderTPForms("FatherName"))                           'Father's name
                    sprEmpInfo_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms("DateOfBirth")), "", sqlReaderTPForms("DateOfBirth"))                        'Date of birth
                    sprEmpInfo_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Sex")), "", sqlReaderTPForms("Sex"))                                        'Sex
                    sprEmpInfo_Sheet1.Cells(intRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms("JoiningDate")), "", sqlReaderTPForms("JoiningDate"))                        'Date of Joining
                    sprEmpInfo_Sheet1.Cells(intRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms("PeriodOfService")), "", sqlReaderTPForms("PeriodOfService"))                'Period for which employed
                    sprEmpInfo_Sheet1.Cells(intRow, 7).Text = IIf(IsDBNull(sqlReaderTPForms("Remarks")), "", sqlReaderTPForms("Remarks"))                               'if left date if employee left the job or reason fo leaving if he left
                    sprEmpInfo_Sheet1.Cells(intRow, 8).Text = IIf(IsDBNull(sqlReaderTPForms("BankAccountNo")), "", sqlReaderTPForms("BankAccountNo"))                  'Bank Account No.
                    sprEmpInfo_Sheet1.Cells(intRow, 9).Text = IIf(IsDBNull(sqlReaderTPForms("BranchName")), "", sqlReaderTPForms("BranchName"))                         'Branch Name
                    sprEmpInfo_Sheet1.Cells(intRow, 10).Text = IIf(IsDBNull(sqlReaderTPForms("NameofBank")), "", sqlReaderTPForms("NameofBank"))                       'Name of bank
                    sprEmpInfo_Sheet1.Cells(intRow, 11).Text = IIf(IsDBNull(sqlReaderTPForms("Address1")), "", sqlReaderTPForms("Address1"))                           'Address fo Bank
                    sprEmpInfo_Sheet1.Cells(intRow, 12).Text = IIf(IsDBNull(sqlReaderTPForms("Address2")), "", sqlReaderTPForms("Address2"))
                    sprEmpInfo_Sheet1.Cells(intRow, 13).Text = IIf(IsDBNull(sqlReaderTPForms("City")), "", sqlReaderTPForms("City"))
                    sprEmpInfo_Sheet1.Cells(intRow, 14).Text = IIf(IsDBNull(sqlReaderTPForms("District")), "", sqlReaderTPForms("District"))
                    sprEmpInfo_Sheet1.Cells(intRow, 15).Text = IIf(IsDBNull(sqlReaderTPForms("State")), "", sqlReaderTPForms("State"))
                    sprEmpInfo_Sheet1.Cells(intRow, 16).Text = IIf(IsDBNull(sqlReaderTPForms("Pin")), "", sqlReaderTPForms("Pin"))
                    sprEmpInfo_Sheet1.Cells(intRow, 17).Text = IIf(IsDBNull(sqlReaderTPForms("InterWorker")), "", sqlReaderTPForms("InterWorker"))                     'Inter Worker - Yes / No
                    sprEmpInfo_Sheet1.Cells(intRow, 18).Text = IIf(IsDBNull(sqlReaderTPForms("MobileNo")), "", sqlReaderTPForms("MobileNo"))                           'Moblie No.
                    sprEmpInfo_Sheet1.Cells(intRow, 19).Text = IIf(IsDBNull(sqlReaderTPForms("FatherHusband")), "", sqlReaderTPForms("FatherHusband"))                 'Father or Husband
                    sprEmpInfo_Sheet1.Cells(intRow, 20).Text = IIf(IsDBNull(sqlReaderTPForms("MaritalStatus")), "", sqlReaderTPForms("MaritalStatus"))                 'Marital Status

                    intRow = intRow + 1
                Loop
            End If

            sqlReaderTPForms.Close()
        Catch ex As Exception
            LogError(ex.Message, "LoadForm5info", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            ' Filling the text boxes and grid fires the TextChanged and Change handlers, which set
            ' blnUpdate. It is cleared here, after all the filling, so a freshly loaded return
            ' does not count as an unsaved edit.
            blnUpdate = False
            blnNewForm = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Exit Sub inside Try still runs Finally, so the wait cursor is restored.
            If cboChallanList1.SelectedIndex = -1 Then Exit Sub

            Dim crPageMargins As CrystalDecisions.Shared.PageMargins
            Dim crParameterValues As New CrystalDecisions.Shared.ParameterValues
            Dim crParameterDiscreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim crParameterFieldDefinitions As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinitions
            Dim crParameterFieldDefinition As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition

            ' The report reads its rows from the database by FormSrNo, so edits not saved here do
            ' not appear in the preview rows. Only the header text objects come from the form.
            If blnUpdate = True Then
                If MsgBox("Do you want to save the Changes for " & txtEstablishmentName.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    SaveForm15Info()
                End If
            End If

            Dim objDs As New DataSet
            Dim objDa As New SqlClient.SqlDataAdapter
            Dim intAuth As Integer
            Dim strUser As String
            Dim strPassword As String
            Dim arrMode() As String

            ' A new report object is made on every preview, so no parameter values carry over from
            ' an earlier one.
            crForm5 = Nothing

            crForm5 = New Form5
            intAuth = Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro Enterprize", "AuthenticationMode"))
            strUser = RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro Enterprize", "UserName")
            strPassword = RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro Enterprize", "Password")

            ' Mode 1 connects with integrated security. Any other value logs on with the stored
            ' user name and password after decrypting them.
            If intAuth = 1 Then
                crForm5.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
            Else
                crForm5.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                crForm5.DataSourceConnections.Item(0).SetLogon(DecryptString(strUser), DecryptString(strPassword))
            End If

            SetCrText(crForm5, "txtEstablishmentName", Me.txtEstablishmentName.Text)
            SetCrText(crForm5, "txtEstablishmentaddr1", Me.txtEstablishmentAddr.Text)
            SetCrText(crForm5, "txtEstablishmentAddr2", Me.txtEstablishmentAddr2.Text)                'Establishment Address line 2
            SetCrText(crForm5, "txtEstablishmentAddr3", Me.txtEstablishmentAdrr3.Text)                'Establishment Address line 3
            SetCrText(crForm5, "txtCode", UCase(Me.txtCodeNo.Text))                                   'Code No.
            SetCrText(crForm5, "txtGroupCode", UCase(Me.txtGroupCode.Text))                           'Group Code
            ' This is the text of the date mask when nothing has been typed. In that case the
            ' report date is left unset.
            If Me.mskVerificationDate.Text <> "  /  /" Then
                SetCrText(crForm5, "txtDate", Me.mskVerificationDate.Text)                            'Date of Verification
            End If
            SetCrText(crForm5, "txtMonth", UCase(Me.cboMonth.Text))
            ' Only the first four characters of the year text are passed, both here and as the
            ' AssYr parameter.
            SetCrText(crForm5, "txtYear", Strings.Left(Me.cboAY.Text, 4))

            ' Each parameter value is set, added and applied before the next one is set. The names
            ' AssNO, AssYr, strMonth and FormSrNo must match the parameter names in the report.
            crParameterDiscreteValue.Value = intForm15AssesseeNo
            'Initialize the structure before using it
            crParameterFieldDefinitions = crForm5.DataDefinition.ParameterFields
            'Use the ParameterFieldDefinitions and qualify it using
            'the desired ParameterFieldDefinition
            crParameterFieldDefinition = crParameterFieldDefinitions.Item("AssNO")

            'Because a specific name is passed, the application
            'always goes to the exact parameter field
            crParameterValues = crParameterFieldDefinition.CurrentValues

            'Set the current paramater value
            crParameterValues.Add(crParameterDiscreteValue)
            'Apply the collection that holds the current
            crParameterFieldDefinition.ApplyCurrentValues(crParameterValues)

            crParameterDiscreteValue.Value = Strings.Left(Me.cboAY.Text, 4)
            'Initialize the structure before using it
            crParameterFieldDefinitions = crForm5.DataDefinition.ParameterFields
            'Use the ParameterFieldDefinitions and qualify it using
            'the desired ParameterFieldDefinition
            crParameterFieldDefinition = crParameterFieldDefinitions.Item("AssYr")

            'Because a specific name is passed, the application
            'always goes to the exact parameter field
            crParameterValues = crParameterFieldDefinition.CurrentValues

            'Set the current paramater value
            crParameterValues.Add(crParameterDiscreteValue)
            'Apply the collection that holds the current
            crParameterFieldDefinition.ApplyCurrentValues(crParameterValues)

            crParameterDiscreteValue.Value = Me.cboMonth.Text
            'Initialize the structure before using it
            crParameterFieldDefinitions = crForm5.DataDefinition.ParameterFields
            'Use the ParameterFieldDefinitions and qualify it using
            'the desired ParameterFieldDefinition
            crParameterFieldDefinition = crParameterFieldDefinitions.Item("strMonth")

            'Because a specific name is passed, the application
            'always goes to the exact parameter field
            crParameterValues = crParameterFieldDefinition.CurrentValues

            'Set the current paramater value
            crParameterValues.Add(crParameterDiscreteValue)
            'Apply the collection that holds the current
            crParameterFieldDefinition.ApplyCurrentValues(crParameterValues)

            ' Split replaces this array, so its length is whatever Split returns.
            ReDim arrMode(3)
            arrMode = Split(Me.cboChallanList1.Text, "-")

            ' This is the same serial number LoadForm5info queries by, so the preview shows the
            ' return that was loaded.
            crParameterDiscreteValue.Value = arrMode(0).ToString.Trim
            'Initialize the structure before using it
            crParameterFieldDefinitions = crForm5.DataDefinition.ParameterFields
            'Use the ParameterFieldDefinitions and qualify it using
            'the desired ParameterFieldDefinition
            crParameterFieldDefinition = crParameterFieldDefinitions.Item("FormSrNo")

            'Because a specific name is passed, the application
            'always goes to the exact parameter field
            crParameterValues = crParameterFieldDefinition.CurrentValues

            'Set the current paramater value
            crParameterValues.Add(crParameterDiscreteValue)
            'Apply the collection that holds the current
            crParameterFieldDefinition.ApplyCurrentValues(crParameterValues)

            crPageMargins = crForm5.PrintOptions.PageMargins
            ' The margins are stored in millimetres and the report takes twips, at about 56.7 per
            ' millimetre: 10 gives 567. A missing or non-numeric value gives Val 0, which is a
            ' zero margin.
            crPageMargins.topMargin = Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Form No. 15 Top Margin")) * 56.7
            crPageMargins.leftMargin = Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Form No. 15 Left Margin")) * 56.7
            crForm5.PrintOptions.ApplyPageMargins(crPageMargins)

            frmRepPreview.crsReportViewer.ReportSource = crForm5
            frmRepPreview.Show()
        Catch ex As Exception
            LogError(ex.Message, "cmdPreview_Click", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveForm15Info()
    End Sub

    Private Sub ResetForm5()
        ' The format matches the dd/MM/yyyy date mask.
        Me.mskVerificationDate.Text = Format(Today(), "dd/MM/yyyy")

        ' Only the occupied block, from the top-left corner to the non-empty row and column
        ' counts, is cleared.
        sprEmpInfo_Sheet1.ClearRange(0, 0, sprEmpInfo_Sheet1.NonEmptyRowCount, sprEmpInfo_Sheet1.NonEmptyColumnCount, True)
    End Sub

    Private Sub txtCodeNo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeNo.MouseHover
        ToolTip1.BackColor = Color.Violet
        ToolTip1.ForeColor = Color.White
        Me.ToolTip1.SetToolTip(Me.txtCodeNo, "Code No. - Maximum Length of 5 digits.")
    End Sub

    ''' <summary>
    ''' All the TextChanged handlers mark the form as edited. Programmatic fills also set blnUpdate,
    ''' which LoadForm5info clears afterwards.
    ''' </summary>
    Private Sub txtCodeNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodeNo.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtEstablishmentAddr_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEstablishmentAddr.MouseHover
        ToolTip1.BackColor = Color.Violet
        ToolTip1.ForeColor = Color.White
        Me.ToolTip1.SetToolTip(Me.txtEstablishmentAddr, "Establishment Address")
    End Sub

    Private Sub txtEstablishmentAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEstablishmentAddr.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtEstablishmentName_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEstablishmentName.MouseHover
        ToolTip1.BackColor = Color.Violet
        ToolTip1.ForeColor = Color.White
        Me.ToolTip1.SetToolTip(Me.txtEstablishmentName, "Establishment Name")
    End Sub

    Private Sub txtEstablishmentName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEstablishmentName.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtGroupCode_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroupCode.MouseHover
        ToolTip1.BackColor = Color.Violet
        ToolTip1.ForeColor = Color.White
        Me.ToolTip1.SetToolTip(Me.txtGroupCode, "Group Code - Maximum Length is 3 Characters.")
    End Sub

    Private Sub txtGroupCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGroupCode.TextChanged
        blnUpdate = True
    End Sub

    Private Sub sprEmpInfo_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprEmpInfo.Change
        ' Only edits on the first sheet mark the form as edited.
        Select Case sprEmpInfo.ActiveSheetIndex
            Case 0
                blnUpdate = True
        End Select
    End Sub

    Private Sub cboMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMonth.SelectedIndexChanged
        ' Lists the returns saved for the year and month, newest first, as "FormSrNo - Month -
        ' Branch": LoadForm5info, SaveForm15Info and the preview take the serial number before the
        ' first "-" and the branch list after the second.
        Try
            cboChallanList1.Items.Clear()
            If cboAY.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Then Exit Sub
            StrSql = "Select FormSrNo, Branch From [Form No 5 Basic Info] Where AssesseeNo=@AssesseeNo And AY=@AY And Month=@Month Order By FormSrNo Desc"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAY.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@Month", cboMonth.Text)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            Do While sqlReaderTPForms.Read()
                cboChallanList1.Items.Add(sqlReaderTPForms("FormSrNo").ToString & " - " & cboMonth.Text & " - " & IIf(IsDBNull(sqlReaderTPForms("Branch")), "ALL", sqlReaderTPForms("Branch")))
            Loop
            ' Closed before a selection loads the return on the same connection.
            sqlReaderTPForms.Close()
            If cboChallanList1.Items.Count > 0 Then
                cboChallanList1.SelectedIndex = 0
            Else
                ResetForm5()
                blnUpdate = False
            End If
        Catch ex As Exception
            LogError(ex.Message, "cboMonth_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub cboAY_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAY.SelectedIndexChanged
        ' The list of returns is per year and month.
        cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cboChallanList1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChallanList1.SelectedIndexChanged
        If cboChallanList1.SelectedIndex = -1 Then Exit Sub
        ' Cleared first so no row of the return shown before stays in the grid.
        ResetForm5()
        LoadForm5info()
    End Sub

    Private Sub cboState_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboState.SelectedIndexChanged
        ' The state's branches and PF codes, as the other PF forms fill them.
        FillPFStateBranchesAndCodes(cboState, chklstBranchList, txtCodeNo, txtGroupCode, "frmForm15")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The small button beside the branch box shows or hides the list of branches to tick.
        If chklstBranchList.Visible = True Then
            chklstBranchList.Visible = False
        Else
            chklstBranchList.Visible = True
            chklstBranchList.BringToFront()
        End If
    End Sub

    Private Sub chklstBranchList_Click(sender As Object, e As EventArgs) Handles chklstBranchList.Click
        ' Ticking a branch changes the return's branch list.
        blnUpdate = True
    End Sub

    Private Sub chklstBranchList_Leave(sender As Object, e As EventArgs) Handles chklstBranchList.Leave
        ' The ticked branches go to the branch box as "North,South". "ALL" is item 0, as
        ' cboState_SelectedIndexChanged inserts it; ticking it, or ticking nothing, gives "ALL".
        Dim strBranchList As String = ""
        If chklstBranchList.Items.Count > 0 AndAlso chklstBranchList.CheckedItems.Contains(chklstBranchList.Items(0)) = False Then
            For intCount As Integer = 0 To chklstBranchList.CheckedItems.Count - 1
                If strBranchList = "" Then
                    strBranchList = chklstBranchList.CheckedItems(intCount)
                Else
                    strBranchList = strBranchList + "," + chklstBranchList.CheckedItems(intCount)
                End If
            Next
        End If
        If strBranchList = "" Then
            strBranchList = "ALL"
        End If
        txtBranchList.Text = strBranchList
        chklstBranchList.Visible = False
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' Pending edits are offered for saving first; SaveForm15Info clears the flag.
        If blnUpdate = True Then
            If MsgBox("Do you want to save the changes for " & txtEstablishmentName.Text & ".", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                SaveForm15Info()
            End If
            blnUpdate = False
        End If
        cboChallanList1.SelectedIndex = -1
        ResetForm5()
        ' Refills the branch list and codes for the state still selected.
        cboState_SelectedIndexChanged(sender, e)
        blnNewForm = True
        ' SaveForm15Info hides the status again once the new return is saved.
        lblStatus.Text = "New Form No. 5"
        lblStatus.Visible = True
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            If cboChallanList1.SelectedIndex = -1 Then Exit Sub
            If MsgBox("This will delete the selected Form No. 5 for " & cboMonth.Text & "." & vbCrLf & "Do you want to continue.?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub

            ' The serial number is the text before the first "-" of the entry; its employee rows
            ' go with it.
            StrSql = "Delete From [Form No 5 Info] Where FormSrNo=@FormSrNo" & vbCrLf & _
                     "Delete From [Form No 5 Basic Info] Where FormSrNo=@FormSrNo And AssesseeNo=@AssesseeNo"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FormSrNo", CLng(Split(cboChallanList1.Text, "-")(0).Trim))
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.ExecuteNonQuery()

            cboChallanList1.Items.RemoveAt(cboChallanList1.SelectedIndex)
            ResetForm5()
            blnUpdate = False
            If cboChallanList1.Items.Count > 0 Then
                cboChallanList1.SelectedIndex = 0
            End If
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        If cboChallanList1.SelectedIndex = -1 Then Exit Sub
        ' The preview builds the report of the selected return into crForm5; frmPrint then
        ' prints that report with the settings it keeps for Form No. 5.
        cmdPreview_Click(sender, e)
        If crForm5 Is Nothing Then Exit Sub
        bytePrintForm = Print_Forms.Form_5
        frmPrint.Show()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub btnNew_MouseHover(sender As Object, e As EventArgs) Handles btnNew.MouseHover, btnDelete.MouseHover, cmdSave.MouseHover, cmdPreview.MouseHover, cmdPrint.MouseHover, cmdClose.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(CType(sender, Button))
        End If
    End Sub

    Private Sub btnNew_MouseLeave(sender As Object, e As EventArgs) Handles btnNew.MouseLeave, btnDelete.MouseLeave, cmdSave.MouseLeave, cmdPreview.MouseLeave, cmdPrint.MouseLeave, cmdClose.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(CType(sender, Button))
        End If
    End Sub

    Private Sub mskVerificationDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskVerificationDate.KeyPress
        GetCustomDate(mskVerificationDate, e.KeyChar)
    End Sub

    Private Sub mnuAddRow_Click(sender As Object, e As EventArgs) Handles mnuAddRow.Click
        Try
            ' A row goes in at the active row, or before the last row when none is active.
            Dim intRow As Integer = sprEmpInfo_Sheet1.ActiveRowIndex
            If intRow = -1 Then intRow = sprEmpInfo_Sheet1.RowCount - 1
            If intRow = -1 Then Exit Sub
            sprEmpInfo_Sheet1.AddRows(intRow, 1)
            blnUpdate = True
        Catch ex As Exception
            LogError(ex.Message, "mnuAddRow_Click", True)
        End Try
    End Sub

    Private Sub mnuDeleteRows_Click(sender As Object, e As EventArgs) Handles mnuDeleteRows.Click
        Try
            Dim intRow As Integer = sprEmpInfo_Sheet1.ActiveRowIndex
            If intRow = -1 Then Exit Sub
            sprEmpInfo_Sheet1.RemoveRows(intRow, 1)
            blnUpdate = True
        Catch ex As Exception
            LogError(ex.Message, "mnuDeleteRows_Click", True)
        End Try
    End Sub

    Private Sub mnuPrintSheet_Click(sender As Object, e As EventArgs) Handles mnuPrintSheet.Click
        Try
            PrintSpreadSheet(sprEmpInfo, "Form No. 5 For : " & UCase(txtEstablishmentName.Text) & " - " & cboMonth.Text & " " & cboAY.Text, Format(Today, "dd/MM/yyyy"))
        Catch ex As Exception
            LogError(ex.Message, "mnuPrintSheet_Click", True)
        End Try
    End Sub

    Private Sub sprEmpInfo_SubEditorOpening(sender As Object, e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles sprEmpInfo.SubEditorOpening
        ' The load calls this with no list open (e is Nothing); the list is set up as it opens.
        If e Is Nothing Then Exit Sub
        If e.Column <> 1 Then Exit Sub
        Dim spr As FarPoint.Win.Spread.FpSpread = CType(e.SubEditor, FarPoint.Win.Spread.FpSpread)
        spr.Width = 600
        ' No row starts active, so the check on closing sees a real pick.
        spr.ActiveSheet.ActiveRowIndex = -1
    End Sub

    Private Sub sprEmpInfo_SubEditorClosed(sender As Object, e As FarPoint.Win.Spread.SubEditorClosedEventArgs) Handles sprEmpInfo.SubEditorClosed
        ' The picked employee's details go into the row. The list columns are those
        ' LoaddataFromAi selects: 0 name, 1 leaving date, 2 father's name, 3 date of birth, 4
        ' joining date, 5 sex, 6 PF account number.
        If e.Column <> 1 Then Exit Sub
        Dim spr As FarPoint.Win.Spread.FpSpread = CType(e.SubEditor, FarPoint.Win.Spread.FpSpread)
        Dim intPick As Integer = spr.ActiveSheet.ActiveRowIndex
        If intPick = -1 Or spr.ActiveSheet.NonEmptyRowCount = 0 Then Exit Sub
        sprEmpInfo_Sheet1.Cells(e.Row, 0).Text = spr.ActiveSheet.Cells(intPick, 6).Text
        sprEmpInfo_Sheet1.Cells(e.Row, 2).Text = spr.ActiveSheet.Cells(intPick, 2).Text
        sprEmpInfo_Sheet1.Cells(e.Row, 3).Text = spr.ActiveSheet.Cells(intPick, 3).Text
        sprEmpInfo_Sheet1.Cells(e.Row, 4).Text = spr.ActiveSheet.Cells(intPick, 5).Text
        sprEmpInfo_Sheet1.Cells(e.Row, 5).Text = spr.ActiveSheet.Cells(intPick, 4).Text
        blnUpdate = True
    End Sub
End Class
