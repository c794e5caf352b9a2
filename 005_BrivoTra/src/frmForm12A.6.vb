' Edits monthly Form No 12A returns kept in the [Form No 12A] table, where each return is keyed by
' assessee number, first year of the financial year, month and return sequence id. On load the
' form takes the organisation's name, address, states and year range, and picking a year or month
' lists that month's saved returns in cboChallanList1. Picking a return clears the boxes and the
' two grids, then LoadForm fills them from the table, or from FillFromAttreg when nothing is
' saved. StrSql, sqlCmdTPForms and sqlReaderTPForms are shared fields on the one connection
' cnTpForms, so each reader is closed before the next command runs. blnUpdate marks unsaved edits:
' text, region and computation changes set it, and loading, deleting and clearing an empty month
' reset it.
Partial Public Class frmForm12A
    Inherits System.Windows.Forms.Form

#Region "Member"

    ''' <summary>
    ''' Set to False when LoadForm finishes; the normal path and the error path both pass through
    ''' the cleanup that does this.
    ''' </summary>
    Private blnFormLoading As Boolean

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Fills the boxes and both grids from the saved row that matches the selected list entry.
    ''' ResetForm must run first, since cells whose column is null are given 0, "" or "Nil" but are
    ''' never cleared here.
    ''' </summary>
    Private Sub LoadForm()
        ' Any error is logged and then resumes at ErrHandler, so the cleanup block runs whether
        ' the read succeeds or fails.
        On Error GoTo ErrHandler1
        Dim lngSeqID As String() = New String(3) {}

        ' An entry such as "3 - APR - North" splits into "3 ", " APR " and " North", so part 0
        ' trimmed is the sequence id and part 2 trimmed is the branch. A branch list such as
        ' "North,South" contains no "-" and so stays whole.
        lngSeqID = Split(cboChallanList1.Text, "-")
        StrSql = "Select * From [Form No 12A] Where AssesseeNo=@AssesseeNo And AY=@AY And MonthOfStatement=@MonthOfStatement And ReturnSeqID=@ReturnSeqID"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intForm12AAssesseeno)
        sqlCmdTPForms.Parameters.AddWithValue("@AY", If(strAY, ""))
        sqlCmdTPForms.Parameters.AddWithValue("@MonthOfStatement", cboMonth.Text)
        sqlCmdTPForms.Parameters.AddWithValue("@ReturnSeqID", lngSeqID(0).ToString.Trim)
        ' The reader is stored in the shared field, which is why both the else branch and the
        ' cleanup close it.
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        txtChallanBranch.Text = Nothing
        ' The branch shown comes from the list entry, not from the row itself.
        txtChallanBranch.Text = lngSeqID(2).ToString.Trim
        If sqlReaderTPForms.HasRows = True Then
            lblStatus.Visible = False
            ' If more than one row matched, each row overwrites the previous one, so the values of
            ' the last row read stay on screen.
            While sqlReaderTPForms.Read
                txtEstablishmentStatus.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EstablishmentStatus")) = True, "", sqlReaderTPForms.Item("EstablishmentStatus"))
                txtGroupCode.Text = IIf(IsDBNull(sqlReaderTPForms.Item("GroupCode")) = True, "", sqlReaderTPForms.Item("GroupCode"))
                txtCodeNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CodeNo")) = True, "", sqlReaderTPForms.Item("CodeNo"))
                txtEsttname1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EsttName1")) = True, "", sqlReaderTPForms.Item("EsttName1"))
                txtEsttName2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EsttName2")) = True, "", sqlReaderTPForms.Item("EsttName2"))
                txtContributionrate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ContributionRate")) = True, "", sqlReaderTPForms.Item("ContributionRate"))

                ' The particulars grid has rows 0 to 2 and columns 1 to 8, and each row and column
                ' pair matches a table column the same way PopulateForm12A's strParticulars table
                ' does. Null money figures show as 0.
                sprPartcularDetails_Sheet1.Cells(0, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Wages01")) = True, 0, sqlReaderTPForms.Item("Wages01"))
                sprPartcularDetails_Sheet1.Cells(1, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Wages10")) = True, 0, sqlReaderTPForms.Item("Wages10"))
                sprPartcularDetails_Sheet1.Cells(2, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Wages21")) = True, 0, sqlReaderTPForms.Item("Wages21"))
                sprPartcularDetails_Sheet1.Cells(0, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("WorkerSharePayable1")) = True, 0, sqlReaderTPForms.Item("WorkerSharePayable1"))
                sprPartcularDetails_Sheet1.Cells(0, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerSharePayable1")) = True, 0, sqlReaderTPForms.Item("EmployerSharePayable1"))

                sprPartcularDetails_Sheet1.Cells(1, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerSharePayable2")) = True, 0, sqlReaderTPForms.Item("EmployerSharePayable2"))
                sprPartcularDetails_Sheet1.Cells(2, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerSharePayable3")) = True, 0, sqlReaderTPForms.Item("EmployerSharePayable3"))
                sprPartcularDetails_Sheet1.Cells(0, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("WorkerShareRemiteed")) = True, 0, sqlReaderTPForms.Item("WorkerShareRemiteed"))
                sprPartcularDetails_Sheet1.Cells(0, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerShareRemitted1")) = True, 0, sqlReaderTPForms.Item("EmployerShareRemitted1"))
                sprPartcularDetails_Sheet1.Cells(1, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerShareRemitted2")) = True, 0, sqlReaderTPForms.Item("EmployerShareRemitted2"))
                sprPartcularDetails_Sheet1.Cells(2, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployerShareRemiteed3")) = True, 0, sqlReaderTPForms.Item("EmployerShareRemiteed3"))

                ' These two cells show "Nil" rather than 0 when their column is null.
                sprPartcularDetails_Sheet1.Cells(1, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("WorkerEPSShare1")) = True, "Nil", sqlReaderTPForms.Item("WorkerEPSShare1"))
                sprPartcularDetails_Sheet1.Cells(1, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("WorkerEPSShare2")) = True, "Nil", sqlReaderTPForms.Item("WorkerEPSShare2"))

                sprPartcularDetails_Sheet1.Cells(0, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AdministrativeCharge1")) = True, 0, sqlReaderTPForms.Item("AdministrativeCharge1"))
                sprPartcularDetails_Sheet1.Cells(2, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AdministrativeCharge2")) = True, 0, sqlReaderTPForms.Item("AdministrativeCharge2"))

                sprPartcularDetails_Sheet1.Cells(0, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("RemittedAdminCharge1")) = True, 0, sqlReaderTPForms.Item("RemittedAdminCharge1"))
                sprPartcularDetails_Sheet1.Cells(2, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("RemittedAdminCharge2")) = True, 0, sqlReaderTPForms.Item("RemittedAdminCharge2"))

                ' Null remittance dates show as an empty cell.
                sprPartcularDetails_Sheet1.Cells(0, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Remittancedate1")) = True, "", sqlReaderTPForms.Item("Remittancedate1"))
                sprPartcularDetails_Sheet1.Cells(1, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("RemittenceDate2")) = True, "", sqlReaderTPForms.Item("RemittenceDate2"))
                sprPartcularDetails_Sheet1.Cells(2, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("RemittenceDate3")) = True, "", sqlReaderTPForms.Item("RemittenceDate3"))

                ' Setting the bank boxes below raises their TextChanged handler, which sets
                ' blnUpdate; the cleanup clears it again after the load.
                txtTotalNoOfEmployees.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalEmployees")) = True, 0, sqlReaderTPForms.Item("TotalEmployees"))
                txtContract.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Contract")) = True, 0, sqlReaderTPForms.Item("Contract"))
                txtRest.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Rest")) = True, 0, sqlReaderTPForms.Item("Rest"))
                txtTotal.Text = IIf(IsDBNull(sqlReaderTPForms.Item("total")) = True, 0, sqlReaderTPForms.Item("total"))


                txtBankName1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("BankName1")) = True, "", sqlReaderTPForms.Item("BankName1"))
                txtBankname2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("BankName2")) = True, "", sqlReaderTPForms.Item("BankName2"))

                ' In the subscribers grid, rows 0 to 3 are last month, new, left and total, and
                ' columns 1 to 3 hold the EPF, PS and EDLI groups.
                sprSubscribersDetails_Sheet1.Cells(0, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EPFLastMonthSubscriber")) = True, 0, sqlReaderTPForms.Item("EPFLastMonthSubscriber"))
                sprSubscribersDetails_Sheet1.Cells(1, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EPFNewSubscriber")) = True, 0, sqlReaderTPForms.Item("EPFNewSubscriber"))
                sprSubscribersDetails_Sheet1.Cells(2, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EPFLeftSubscriber")) = True, 0, sqlReaderTPForms.Item("EPFLeftSubscriber"))
                sprSubscribersDetails_Sheet1.Cells(3, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EPFTotalSubscriber")) = True, 0, sqlReaderTPForms.Item("EPFTotalSubscriber"))

                sprSubscribersDetails_Sheet1.Cells(0, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PSLastSubscriber")) = True, 0, sqlReaderTPForms.Item("PSLastSubscriber"))
                sprSubscribersDetails_Sheet1.Cells(1, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PSNewSubscriber")) = True, 0, sqlReaderTPForms.Item("PSNewSubscriber"))
                sprSubscribersDetails_Sheet1.Cells(2, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PSLeftSubscriber")) = True, 0, sqlReaderTPForms.Item("PSLeftSubscriber"))
                sprSubscribersDetails_Sheet1.Cells(3, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PSTotalSubscriber")) = True, 0, sqlReaderTPForms.Item("PSTotalSubscriber"))

                sprSubscribersDetails_Sheet1.Cells(0, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EDLILastSubscriber")) = True, 0, sqlReaderTPForms.Item("EDLILastSubscriber"))
                sprSubscribersDetails_Sheet1.Cells(1, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EDLINewSubscriber")) = True, 0, sqlReaderTPForms.Item("EDLINewSubscriber"))
                sprSubscribersDetails_Sheet1.Cells(2, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EDLILeftSubscriber")) = True, 0, sqlReaderTPForms.Item("EDLILeftSubscriber"))
                sprSubscribersDetails_Sheet1.Cells(3, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EDLITotalSubscriber")) = True, 0, sqlReaderTPForms.Item("EDLITotalSubscriber"))

                ' Changing the region text can select an item and raise
                ' cboRegionOffice_SelectedIndexChanged, whose blnUpdate is cleared again in the
                ' cleanup.
                cboRegionOffice.Text = IIf(IsDBNull(sqlReaderTPForms.Item("RegionOffice")) = True, "", sqlReaderTPForms.Item("RegionOffice"))
            End While
        Else
            ' The reader is closed before FillFromAttreg so the shared connection holds no open
            ' reader while that helper runs.
            sqlReaderTPForms.Close()
            FillFromAttreg()
        End If
' Both the normal path and the error path reach this point, so the flags here are reset after
' every load.
ErrHandler:
        blnFormLoading = False
        ' Clearing this last discards the edit flag that the text and region changes raised during
        ' loading.
        blnUpdate = False
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' The reader may already be closed by the else branch; calling Close on a closed reader
        ' does nothing.
        If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        ' Clears the new-return flag that btnNew_Click sets.
        blnNewChallan = False
        Cursor = Cursors.Default
        Exit Sub
ErrHandler1:
        Call Errors.LogError(Err.Description, "frmForm12A - LoadForm", True)
        Resume ErrHandler
    End Sub
    ''' <summary>
    ''' Puts the form back to a blank return: the contribution rate is set to 12, the counts to 0
    ''' and the bank names to empty. Exactly the 20 particulars cells and 12 subscriber cells that
    ''' LoadForm fills are cleared; the establishment, code, branch and region boxes are left as
    ''' they are. Changing the bank boxes raises their TextChanged handler, which sets blnUpdate
    ''' whenever their text actually changes.
    ''' </summary>
    Private Sub ResetForm()
        txtContributionrate.Text = 12
        txtBankName1.Text = Nothing
        txtBankname2.Text = Nothing
        txtContract.Text = 0
        txtRest.Text = 0
        txtTotal.Text = 0
        txtTotalNoOfEmployees.Text = 0

        sprPartcularDetails_Sheet1.Cells(0, 1).ResetText()
        sprPartcularDetails_Sheet1.Cells(1, 1).ResetText()
        sprPartcularDetails_Sheet1.Cells(2, 1).ResetText()
        sprPartcularDetails_Sheet1.Cells(0, 2).ResetText()
        sprPartcularDetails_Sheet1.Cells(1, 2).ResetText()
        sprPartcularDetails_Sheet1.Cells(0, 3).ResetText()
        sprPartcularDetails_Sheet1.Cells(1, 3).ResetText()
        sprPartcularDetails_Sheet1.Cells(2, 3).ResetText()
        sprPartcularDetails_Sheet1.Cells(0, 4).ResetText()
        sprPartcularDetails_Sheet1.Cells(1, 4).ResetText()
        sprPartcularDetails_Sheet1.Cells(0, 5).ResetText()
        sprPartcularDetails_Sheet1.Cells(1, 5).ResetText()
        sprPartcularDetails_Sheet1.Cells(2, 5).ResetText()
        sprPartcularDetails_Sheet1.Cells(0, 6).ResetText()
        sprPartcularDetails_Sheet1.Cells(2, 6).ResetText()
        sprPartcularDetails_Sheet1.Cells(0, 7).ResetText()
        sprPartcularDetails_Sheet1.Cells(2, 7).ResetText()
        sprPartcularDetails_Sheet1.Cells(0, 8).ResetText()
        sprPartcularDetails_Sheet1.Cells(1, 8).ResetText()
        sprPartcularDetails_Sheet1.Cells(2, 8).ResetText()

        sprSubscribersDetails_Sheet1.Cells(0, 1).ResetText()
        sprSubscribersDetails_Sheet1.Cells(1, 1).ResetText()
        sprSubscribersDetails_Sheet1.Cells(2, 1).ResetText()
        sprSubscribersDetails_Sheet1.Cells(3, 1).ResetText()
        sprSubscribersDetails_Sheet1.Cells(0, 2).ResetText()
        sprSubscribersDetails_Sheet1.Cells(1, 2).ResetText()
        sprSubscribersDetails_Sheet1.Cells(2, 2).ResetText()
        sprSubscribersDetails_Sheet1.Cells(3, 2).ResetText()
        sprSubscribersDetails_Sheet1.Cells(0, 3).ResetText()
        sprSubscribersDetails_Sheet1.Cells(1, 3).ResetText()
        sprSubscribersDetails_Sheet1.Cells(2, 3).ResetText()
        sprSubscribersDetails_Sheet1.Cells(3, 3).ResetText()
    End Sub

#End Region

#Region "Form Events"

    Private Sub txtContract_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtContract.KeyPress
        ' Asc(0) converts 0 to the string "0" and gives 48, and Asc(9) gives 57, so only the keys
        ' 0 to 9 and Backspace pass. Any other key becomes Chr(0), which the TextBox
        ' ignores. Text set from code is not checked here.
        If (Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub txtRest_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRest.KeyPress
        ' Same digits-only rule as txtContract: only 48 to 57 and Backspace pass, and every other
        ' key becomes Chr(0).
        If (Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub txtTotalNoOfEmployees_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotalNoOfEmployees.KeyPress
        ' Same digits-only rule as txtContract: only 48 to 57 and Backspace pass, and every other
        ' key becomes Chr(0).
        If (Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back Then
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub
    ''' <summary>
    ''' One handler serves both bank-name boxes.
    ''' </summary>
    Private Sub txtBankName1_TextChanged(sender As Object, e As EventArgs) Handles txtBankname2.TextChanged, txtBankName1.TextChanged
        blnUpdate = True
    End Sub
    Private Sub txtCodeNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodeNo.KeyPress
        ' A VB comparison with Nothing treats it as an empty string, so the length limit only
        ' applies once the box holds text. Pasted text is not checked here.
        If Not txtCodeNo.Text = Nothing Then
            ' The length is tested before the key lands. With 5 characters a sixth is still
            ' accepted, and at 6 every key except Backspace is dropped.
            If Len(txtCodeNo.Text) > 5 And e.KeyChar <> ControlChars.Back Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The small button beside the branch box shows or hides the list of branches to tick.
        If chklstBranchList.Visible = True Then
            chklstBranchList.Visible = False
        Else
            chklstBranchList.Visible = True
            ' BringToFront lets the list show above any controls it overlaps.
            chklstBranchList.BringToFront()
        End If
    End Sub

    Private Sub chklstBranchList_Leave(sender As Object, e As EventArgs) Handles chklstBranchList.Leave
        ' The ticked branches go to the branch box as "North,South". "ALL" is item 0, as
        ' cboState_SelectedIndexChanged inserts it; ticking it, or ticking nothing, gives "ALL".
        Dim strBranchList As String = ""
        ' AndAlso prevents Items(0) from being read on an empty list. CheckedItems come in list
        ' order, so with ALL, North, South and East where North and East are ticked, the result is
        ' "North,East".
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
        txtChallanBranch.Text = strBranchList
        ' The list hides once focus leaves it, so the branch box always shows the last ticked set.
        chklstBranchList.Visible = False
    End Sub

    Private Sub cboState_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboState.SelectedIndexChanged
        ' The state's branches and PF codes, as the other PF forms fill them.
        FillPFStateBranchesAndCodes(cboState, chklstBranchList, txtCodeNo, txtGroupCode, "frmForm12A")
    End Sub

    ''' <summary>
    ''' Starts a blank return. ResetForm leaves the code boxes alone, so the state handler runs
    ''' again to refill the branch list, code number and group code.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' Pending edits are offered for saving first; the flag is cleared either way.
        If blnUpdate = True Then
            If MsgBox("Do you want to save the changes?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveForm()
            End If
            blnUpdate = False
        End If
        ResetForm()
        ' The handler is called directly because the state selection has not changed and so would
        ' not raise the event.
        cboState_SelectedIndexChanged(sender, e)
        blnNewChallan = True
    End Sub

    Private Sub btnFromComputation_Click(sender As Object, e As EventArgs) Handles btnFromComputation.Click
        If MsgBox("this will clear the existing return & freshly loads from the Payment details available for the selected month & criteria." & vbNewLine & "Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The wage loaders add onto the grid, so the grid is cleared first. From SEP of 2014-2015
        ' on, the new wage loader is used, as FillFromAttreg chooses it. The filled figures are an
        ' edit for SaveForm to write.
        ResetForm()
        ' And binds tighter than Or, so the test reads (month at or after SEP and year
        ' "2014-2015") or year >= "2015-2016". The year is compared as text, so "2016-2017" >=
        ' "2015-2016" is true and the new loader is used; for "2014-2015" with AUG, which comes
        ' before SEP in the list, the old loader is used.
        If cboMonth.SelectedIndex >= cboMonth.Items.IndexOf("SEP") And cboAY.Text = "2014-2015" Or cboAY.Text >= "2015-2016" Then
            LoadEmployerWagesNew()
        Else
            LoadEmployerWages()
        End If
        blnUpdate = True
    End Sub

    Private Sub cboChallanList1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChallanList1.SelectedIndexChanged
        ' Clearing the list or removing the selected entry leaves SelectedIndex at -1, and that
        ' must not start a load.
        If cboChallanList1.SelectedIndex = -1 Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' Cleared first so no cell keeps a value of the return shown before. LoadForm restores
        ' the cursor.
        ResetForm()
        LoadForm()
    End Sub

    Private Sub cboRegionOffice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRegionOffice.SelectedIndexChanged
        ' The region office is saved with the return, so a change is an edit.
        blnUpdate = True
    End Sub

    ''' <summary>
    ''' Deletes the saved row behind the selected entry, then shows the next remaining return, if
    ''' there is one.
    ''' </summary>
    Private Sub btndelete_Click(sender As Object, e As EventArgs) Handles btndelete.Click
        Try
            If cboChallanList1.SelectedIndex = -1 Then Exit Sub
            If MsgBox("This will delete the selected return for " & cboMonth.Text & "." & vbCrLf & "Do you want to continue.?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub

            ' The return sequence id is the text before the first "-" of the entry, as LoadForm
            ' and SaveForm read it.
            Dim strChallanNumber() As String = Split(cboChallanList1.Text, "-")
            StrSql = "Delete From [Form No 12A] Where AssesseeNo=@AssesseeNo And AY=@AY And MonthOfStatement=@MonthOfStatement And ReturnSeqID=@ReturnSeqID"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intForm12AAssesseeno)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", If(strAY, ""))
            sqlCmdTPForms.Parameters.AddWithValue("@MonthOfStatement", cboMonth.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@ReturnSeqID", strChallanNumber(0).Trim())
            sqlCmdTPForms.ExecuteNonQuery()

            ' Removing the selected entry leaves the selection at -1, so setting index 0
            ' afterwards is a real change and raises the load handler.
            cboChallanList1.Items.RemoveAt(cboChallanList1.SelectedIndex)
            ResetForm()
            ' The reset raised blnUpdate through the bank boxes, and nothing is left to save.
            blnUpdate = False
            If cboChallanList1.Items.Count > 0 Then
                cboChallanList1.SelectedIndex = 0
            End If
        Catch ex As Exception
            LogError(ex.Message, "frmForm12A - btndelete_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the organisation details, the state list and the year list, then selects a year and a
    ''' month; each selection raises the handlers that list and load returns.
    ''' </summary>
    Private Sub frmForm12A_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The return belongs to the organisation picked in the organisation list.
            intForm12AAssesseeno = intDeductorAssesseeNo
            AddFieldTo12A()
            ' The Replace turns the double space left by an empty middle name into one, so
            ' "First", "" and "Last" become "First Last".
            txtEsttname1.Text = Trim(Replace(frmOrganisationIndex.txtFirstName.Text & " " & frmOrganisationIndex.txtMiddleName.Text & " " & frmOrganisationIndex.txtLastName.Text, "  ", " "))
            txtEsttName2.Text = Trim(frmOrganisationIndex.txtAddress1.Text & " " & frmOrganisationIndex.txtAddress2.Text)
            If blnUseStatewisePFandESICDetails = True Then
                ' States come from column 3 of whichever branch grid the organisation form shows.
                Dim sprBranches As FarPoint.Win.Spread.SheetView = IIf(frmOrganisationIndex.sprBranchInfo.Visible, frmOrganisationIndex.sprBranchInfo_Sheet1, frmOrganisationIndex.sprSubBranchDetails_Sheet1)
                ' NonEmptyRowCount runs up to the last used row, and rows with a blank state are
                ' skipped.
                For i As Integer = 0 To sprBranches.NonEmptyRowCount - 1
                    If Trim(sprBranches.Cells(i, 3).Text) <> "" Then cboState.Items.Add(sprBranches.Cells(i, 3).Text)
                Next
            End If
            ' Selecting index 0 raises the state handler. With no states there is nothing to
            ' select, so the handler is called directly so that the branch list and codes are
            ' still filled.
            If cboState.Items.Count > 0 Then
                cboState.SelectedIndex = 0
            Else
                cboState_SelectedIndexChanged(sender, e)
            End If
            ' The year list is the organisation form's own range, so the same index selects the
            ' same financial year; the month then lists its saved returns.
            cboAY.Items.Clear()
            cboAY.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            ' Selecting the year raises cboAY_SelectedIndexChanged, which sets strAY before any
            ' month query runs. Setting the month afterwards lists that month's returns.
            cboAY.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            cboMonth.SelectedIndex = 0
        Catch ex As Exception
            LogError(ex.Message, "frmForm12A_Load", True)
        End Try
    End Sub

    ''' <summary>
    ''' Month queries filter on strAY, so it must be set before the month list is read again.
    ''' </summary>
    Private Sub cboAY_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAY.SelectedIndexChanged
        ' Returns are kept under the first year of the financial year, "2024" for "2024-2025".
        strAY = Microsoft.VisualBasic.Left(cboAY.Text, 4)
        ' The handler is called directly because the month selection has not changed and so would
        ' not raise its own event.
        cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cmdSave1_Click(sender As Object, e As EventArgs) Handles cmdSave1.Click
        ' Or evaluates both tests; either empty selection is enough to stop the save.
        If cboAY.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Then Exit Sub
        ' Blank figures are saved as 0.
        FillBeforeSave()
        SaveForm()
    End Sub

    Private Sub cmdPreview1_Click(sender As Object, e As EventArgs) Handles cmdPreview1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' And evaluates both flags; the report is only blocked when the payroll module is off
            ' and the trial has expired.
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact Example Software Co.", MsgBoxStyle.Information)
                ' Exit Sub inside the Try still runs the Finally, so the cursor is restored.
                Exit Sub
            End If
            Dim frmPreview As New frmRepPreview
            frmPreview.Text = "Form No. 12A - " & cboMonth.Text & " " & cboAY.Text
            ' A fresh report object is filled before it becomes the viewer's source, so the values
            ' from an earlier preview never carry over.
            crForm12A = New Form_12A
            PopulateForm12A()
            frmPreview.crsReportViewer.ReportSource = crForm12A
            frmPreview.Show()
        Catch ex As Exception
            LogError(ex.Message, "frmForm12A - cmdPreview1_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdPrint1_Click(sender As Object, e As EventArgs) Handles cmdPrint1.Click
        Try
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact Example Software Co.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' crForm12A is created and filled before frmPrint is shown.
            crForm12A = New Form_12A
            PopulateForm12A()
            ' Tells frmPrint which report to print before it is shown.
            bytePrintForm = Print_Forms.Form12A
            frmPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "frmForm12A - cmdPrint1_Click", True)
        End Try
    End Sub

    Private Sub cmdClose1_Click(sender As Object, e As EventArgs) Handles cmdClose1.Click
        ' Closing does not check blnUpdate, so unsaved edits are not offered for saving here.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The report's text objects take the names of the form's boxes, and the grid cells the names
    ''' of the columns SaveForm writes them to, with "txt" before them ("txtWages01").
    ''' </summary>
    Private Sub PopulateForm12A()
        ' Each box's Name is used as the report object name, so txtCodeNo's text goes to the
        ' report object txtCodeNo.
        For Each ctl As Control In New Control() {txtEsttname1, txtEsttName2, txtCodeNo, txtGroupCode, txtEstablishmentStatus, txtContributionrate, txtContributionMonth, mskCurrencyPeriodFrom, mskCurrencyPeriodTo, txtChallanBranch, cboRegionOffice, txtTotalNoOfEmployees, txtContract, txtRest, txtTotal, txtBankName1, txtBankname2}
            SetCrText(crForm12A, ctl.Name, ctl.Text)
        Next
        ' strParticulars(row, col - 1) gives the column name for grid cell (row, col), and ""
        ' marks a cell with no field, which is skipped. For example, (1, 1) is "WorkerEPSShare1",
        ' so report object txtWorkerEPSShare1 gets Cells(1, 2).Text.
        Dim strParticulars(,) As String = {{"Wages01", "WorkerSharePayable1", "EmployerSharePayable1", "WorkerShareRemiteed", "EmployerShareRemitted1", "AdministrativeCharge1", "RemittedAdminCharge1", "Remittancedate1"},
                                           {"Wages10", "WorkerEPSShare1", "EmployerSharePayable2", "WorkerEPSShare2", "EmployerShareRemitted2", "", "", "RemittenceDate2"},
                                           {"Wages21", "", "EmployerSharePayable3", "", "EmployerShareRemiteed3", "AdministrativeCharge2", "RemittedAdminCharge2", "RemittenceDate3"}}
        For intRow As Integer = 0 To 2
            For intCol As Integer = 1 To 8
                If strParticulars(intRow, intCol - 1) <> "" Then SetCrText(crForm12A, "txt" & strParticulars(intRow, intCol - 1), sprPartcularDetails_Sheet1.Cells(intRow, intCol).Text)
            Next
        Next
        ' This table is indexed as (grid column - 1, grid row), the reverse of the grid. For
        ' example, strSubscribers(1, 2) is "PSLeftSubscriber" and takes Cells(2, 2), the same cell
        ' LoadForm fills from that column.
        Dim strSubscribers(,) As String = {{"EPFLastMonthSubscriber", "EPFNewSubscriber", "EPFLeftSubscriber", "EPFTotalSubscriber"},
                                           {"PSLastSubscriber", "PSNewSubscriber", "PSLeftSubscriber", "PSTotalSubscriber"},
                                           {"EDLILastSubscriber", "EDLINewSubscriber", "EDLILeftSubscriber", "EDLITotalSubscriber"}}
        For intCol As Integer = 1 To 3
            For intRow As Integer = 0 To 3
                SetCrText(crForm12A, "txt" & strSubscribers(intCol - 1, intRow), sprSubscribersDetails_Sheet1.Cells(intRow, intCol).Text)
            Next
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Year changes and month changes both come through here.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMonth.SelectedIndexChanged
        ' Lists the returns saved for the year and month as "ReturnSeqID - Month - Branch":
        ' LoadForm, SaveForm and the delete read the sequence id from part 0 and the branch from
        ' part 2. With none saved, the form is cleared for the month.
        Try
            ' The list is emptied before the month test, so an empty month selection leaves no
            ' stale entries behind.
            cboChallanList1.Items.Clear()
            If cboMonth.SelectedIndex = -1 Then Exit Sub
            StrSql = "Select ReturnSeqID, Branch From [Form No 12A] Where AssesseeNo=@AssesseeNo And AY=@AY And MonthOfStatement=@MonthOfStatement Order By ReturnSeqID"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intForm12AAssesseeno)
            ' strAY is still Nothing until a year has been selected, so an empty string is sent in
            ' its place.
            sqlCmdTPForms.Parameters.AddWithValue("@AY", If(strAY, ""))
            sqlCmdTPForms.Parameters.AddWithValue("@MonthOfStatement", cboMonth.Text)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            Do While sqlReaderTPForms.Read()
                ' A null branch is listed as "ALL", which matches what the branch box shows when
                ' no branch is ticked.
                cboChallanList1.Items.Add(sqlReaderTPForms("ReturnSeqID").ToString & " - " & cboMonth.Text & " - " & IIf(IsDBNull(sqlReaderTPForms("Branch")), "ALL", sqlReaderTPForms("Branch")))
            Loop
            ' Closed before a selection loads the return on the same connection.
            sqlReaderTPForms.Close()
            If cboChallanList1.Items.Count > 0 Then
                ' Moving the selection from -1 to 0 raises cboChallanList1_SelectedIndexChanged,
                ' which resets the form and loads the first return.
                cboChallanList1.SelectedIndex = 0
            Else
                ResetForm()
                ' The reset raised blnUpdate through the bank boxes, and an empty month has
                ' nothing to save.
                blnUpdate = False
            End If
        Catch ex As Exception
            LogError(ex.Message, "frmForm12A - cboMonth_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' On the error path the reader may still be open; on the normal path it is already
            ' closed, and closing it again does nothing.
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub
End Class
