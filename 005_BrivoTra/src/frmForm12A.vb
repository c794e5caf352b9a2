Partial Public Class frmForm12A
    Inherits System.Windows.Forms.Form

    Friend WithEvents btndelete As System.Windows.Forms.Button
    ''' <summary>
    ''' Hidden at the end of SaveForm on the normal path, but left as it is when a save fails with
    ''' an error, because the error path jumps past that line.
    ''' </summary>
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnFromComputation As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtChallanBranch As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chklstBranchList As System.Windows.Forms.CheckedListBox
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboRegistrationNo As System.Windows.Forms.ComboBox
    Friend WithEvents chkRegistrationNoWise As System.Windows.Forms.CheckBox
    Friend WithEvents chkStateWise As System.Windows.Forms.CheckBox
    Friend WithEvents btnCreateFile As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' Saved through its Text, not a selected item, so whatever the box shows or holds as typed
    ''' text goes into RegionOffice on both insert and update.
    ''' </summary>
    Friend WithEvents cboRegionOffice As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' SaveForm reads it in two ways: SelectedIndex = -1 means no statement is chosen, and on
    ''' update its Text supplies ReturnSeqID, which relies on entries shaped like "ID - rest".
    ''' </summary>
    Friend WithEvents cboChallanList1 As System.Windows.Forms.ComboBox

    Dim strAY As String
    ''' <summary>
    ''' Selects the insert path in SaveForm. It is tested before blnUpdate, so when both flags are
    ''' True the record is inserted and the update path is skipped. SaveForm clears it only when it
    ''' runs to its end without an error.
    ''' </summary>
    Private blnNewChallan As Boolean

    ''' <summary>
    ''' Subscriber count grid. SaveForm reads rows 0 to 3 as last month, new, left and total, and
    ''' columns 1, 2 and 3 as EPF, PS and EDLI; for example, Cells(2, 3) becomes EDLILeftSubscriber.
    ''' Column 0 is never read.
    ''' </summary>
    Friend WithEvents sprSubscribersDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Like txtRest, txtContract and txtTotalNoOfEmployees, this is saved through Val, which keeps
    ''' only the leading number: "" gives 0, "1,250" gives 1 and "12 staff" gives 12. A blank or odd
    ''' entry is therefore stored as a number and never makes the save fail.
    ''' </summary>
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtRest As System.Windows.Forms.TextBox
    Friend WithEvents txtContract As System.Windows.Forms.TextBox
    Friend WithEvents txtBankname2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBankName1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalNoOfEmployees As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Contribution grid, read by column: 1 is wages (rows 0 to 2), 3 and 5 are employer shares
    ''' payable and remitted (rows 0 to 2), 2 and 4 hold the worker share in row 0 and the
    ''' WorkerEPSShare values in row 1, 6 and 7 are admin charges (rows 0 and 2), and 8 holds
    ''' remittance dates as text. Cells (2,2), (2,4), (1,6) and (1,7) are never saved.
    ''' </summary>
    Friend WithEvents sprPartcularDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtGroupCode As System.Windows.Forms.TextBox
    Friend WithEvents txtEstablishmentStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtContributionrate As System.Windows.Forms.TextBox
    Friend WithEvents txtCodeNo As System.Windows.Forms.TextBox
    Friend WithEvents txtEsttName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEsttname1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its Text is the MonthOfStatement written on insert and the month matched on update. After an
    ''' insert, SaveForm also calls its SelectedIndexChanged handler directly.
    ''' </summary>
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox

    'Form12A save
    Private Sub SaveForm()
        ' Filled only on the update path, where element 0 supplies ReturnSeqID; the cleanup sets
        ' it back to Nothing.
        Dim strChallanNumber() As String
        ' Any error below is logged and resumes at L0. That path skips the flag reset at 190, so
        ' New or update mode stays on after a failed save.
        On Error GoTo L1
        ' The wait cursor is set before any check, so every exit from here on must either reach L0
        ' or reset the cursor itself.
        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        ' Without a selected statement, saving is allowed only in New mode. The Exit Sub here
        ' returns before the cleanup at L0, so the cursor is restored first.
        If (cboChallanList1.SelectedIndex = -1 And blnNewChallan = False) Then MsgBox("Please click the 'New' button to prepare new return", MsgBoxStyle.Information, Me.Text) : Me.Cursor = Windows.Forms.Cursors.Default : Exit Sub

        ' New mode takes priority: an update is tried only when blnNewChallan is False.
        If blnNewChallan Then

            ' Nothing is inserted unless CheckBeforeSave returns True. When it returns False the
            ' insert is skipped, but the flags are still cleared at the end, so the form leaves
            ' New mode without having saved.
            If CheckBeforeSave() = True Then

                ' Values must line up by position with the column list. Numbers are written into
                ' the SQL text through Val, and text goes in as @ parameters. The two
                ' WorkerEPSShare columns come last, so their values are the final pair.
                StrSql = "Insert Into [Form No 12A] " & _
                         "(AssesseeNo,AY,MonthOfStatement,EstablishmentStatus,GroupCode,CodeNo,ContributionRate, " & _
                         "Wages01,Wages10,Wages21," & _
                         "WorkerSharePayable1,EmployerSharePayable1,EmployerSharePayable2,EmployerSharePayable3," & _
                         "WorkerShareRemiteed,EmployerShareRemitted1,EmployerShareRemitted2,EmployerShareRemiteed3," & _
                         "AdministrativeCharge1,AdministrativeCharge2," & _
                         "RemittedAdminCharge1,RemittedAdminCharge2," & _
                         "Remittancedate1,RemittenceDate2,RemittenceDate3," & _
                         "TotalEmployees,Contract,Rest,total, BankName1, BankName2," & _
                         "EPFLastMonthSubscriber,EPFNewSubscriber,EPFLeftSubscriber,EPFTotalSubscriber, " & _
                         "PSLastSubscriber,PSNewSubscriber,PSLeftSubscriber,PSTotalSubscriber, " & _
                         "EDLILastSubscriber,EDLINewSubscriber,EDLILeftSubscriber,EDLITotalSubscriber," & _
                         "EsttName1,EsttName2," & _
                         "Branch,RegionOffice," & _
                         "WorkerEPSShare1,WorkerEPSShare2" & _
                         ") Values(" & _
                         intForm12AAssesseeno.ToString() & ",@AY," & _
                         "@MonthOfStatement,@EstablishmentStatus,@GroupCode,@CodeNo," & _
                         "@ContributionRate," & _
                         Val(sprPartcularDetails_Sheet1.Cells(0, 1).Text).ToString() & "," & Val(sprPartcularDetails_Sheet1.Cells(1, 1).Text).ToString() & "," & Val(sprPartcularDetails_Sheet1.Cells(2, 1).Text).ToString() & "," & _
                         Val(sprPartcularDetails_Sheet1.Cells(0, 2).Text).ToString() & "," & Val(sprPartcularDetails_Sheet1.Cells(0, 3).Text).ToString() & "," & Val(sprPartcularDetails_Sheet1.Cells(1, 3).Text).ToString() & "," & Val(sprPartcularDetails_Sheet1.Cells(2, 3).Text).ToString() & "," & _
                         Val(sprPartcularDetails_Sheet1.Cells(0, 4).Text).ToString() & "," & Val(sprPartcularDetails_Sheet1.Cells(0, 5).Text).ToString() & "," & Val(sprPartcularDetails_Sheet1.Cells(1, 5).Text).ToString() & "," & Val(sprPartcularDetails_Sheet1.Cells(2, 5).Text).ToString() & "," & _
                         Val(sprPartcularDetails_Sheet1.Cells(0, 6).Text).ToString() & "," & Val(sprPartcularDetails_Sheet1.Cells(2, 6).Text).ToString() & "," & _
                         Val(sprPartcularDetails_Sheet1.Cells(0, 7).Text).ToString() & "," & Val(sprPartcularDetails_Sheet1.Cells(2, 7).Text).ToString() & "," & _
                         "@Remittancedate1,@RemittenceDate2,@RemittenceDate3," & _
                         Val(txtTotalNoOfEmployees.Text).ToString() & "," & Val(txtContract.Text).ToString() & "," & Val(txtRest.Text).ToString() & "," & Val(txtTotal.Text).ToString() & "," & _
                         "@BankName1,@BankName2," & _
                         Val(sprSubscribersDetails_Sheet1.Cells(0, 1).Text).ToString() & "," & Val(sprSubscribersDetails_Sheet1.Cells(1, 1).Text).ToString() & "," & Val(sprSubscribersDetails_Sheet1.Cells(2, 1).Text).ToString() & "," & Val(sprSubscribersDetails_Sheet1.Cells(3, 1).Text).ToString() & "," & _
                         Val(sprSubscribersDetails_Sheet1.Cells(0, 2).Text).ToString() & "," & Val(sprSubscribersDetails_Sheet1.Cells(1, 2).Text).ToString() & "," & Val(sprSubscribersDetails_Sheet1.Cells(2, 2).Text).ToString() & "," & Val(sprSubscribersDetails_Sheet1.Cells(3, 2).Text).ToString() & "," & _
                         Val(sprSubscribersDetails_Sheet1.Cells(0, 3).Text).ToString() & "," & Val(sprSubscribersDetails_Sheet1.Cells(1, 3).Text).ToString() & "," & Val(sprSubscribersDetails_Sheet1.Cells(2, 3).Text).ToString() & "," & Val(sprSubscribersDetails_Sheet1.Cells(3, 3).Text).ToString() & "," & _
                         "@EsttName1,@EsttName2,@Branch,@RegionOffice," & _
                         Val(sprPartcularDetails_Sheet1.Cells(1, 2).Text).ToString() & ", " & Val(sprPartcularDetails_Sheet1.Cells(1, 4).Text).ToString() & _
                         ")"

                ' SqlClient binds by name, so the parameters can be added in any order. Each name
                ' must still match a placeholder exactly, including the "Remittence" spelling.
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                ' Appending "" turns a Nothing value into an empty string, so every parameter
                ' always has a value.
                sqlCmdTPForms.Parameters.AddWithValue("@AY", strAY & "")
                sqlCmdTPForms.Parameters.AddWithValue("@MonthOfStatement", cboMonth.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@EstablishmentStatus", txtEstablishmentStatus.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@GroupCode", txtGroupCode.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@CodeNo", txtCodeNo.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@ContributionRate", txtContributionrate.Text & "")
                ' The three remittance dates are bound as the cells' display text, so they reach
                ' SQL Server as strings. Any conversion to a date column happens on the server,
                ' and a blank cell sends an empty string rather than NULL.
                sqlCmdTPForms.Parameters.AddWithValue("@Remittancedate1", sprPartcularDetails_Sheet1.Cells(0, 8).Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@RemittenceDate2", sprPartcularDetails_Sheet1.Cells(1, 8).Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@RemittenceDate3", sprPartcularDetails_Sheet1.Cells(2, 8).Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@BankName1", txtBankName1.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@BankName2", txtBankname2.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@EsttName1", txtEsttname1.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@EsttName2", txtEsttName2.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@Branch", txtChallanBranch.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@RegionOffice", cboRegionOffice.Text & "")
                ' Runs on cnTpForms, which must already be open. A closed connection, a constraint
                ' violation or a failed conversion raises an error that goes to L1. The
                ' rows-affected count is not checked.
                sqlCmdTPForms.ExecuteNonQuery()

                ' Reruns the month handler as if the month had been picked again. This happens
                ' only after a successful insert.
                cboMonth_SelectedIndexChanged(cboMonth, Nothing)

            End If

        ElseIf blnUpdate Then
            ' If the check fails, nothing is written, but the flags at 190 are still cleared.
            If CheckBeforeSave() = True Then
                ReDim strChallanNumber(3)
                ' ReturnSeqID is the text before the first hyphen of the selected entry, trimmed.
                ' For example, "3 - xyz" gives "3". Split replaces the array from the ReDim above.
                strChallanNumber = Split(cboChallanList1.Text, "-")

                ' Branch is set only on insert. An update leaves the stored Branch as it is.
                StrSql = "Update  [Form No 12A] Set " & _
                          "EstablishmentStatus=@EstablishmentStatus," & _
                          "GroupCode=@GroupCode," & _
                          "CodeNo=@CodeNo," & _
                          "ContributionRate=@ContributionRate, " & _
                          "Wages01=" & Val(sprPartcularDetails_Sheet1.Cells(0, 1).Text).ToString() & "," & _
                          "Wages10=" & Val(sprPartcularDetails_Sheet1.Cells(1, 1).Text).ToString() & "," & _
                          "Wages21=" & Val(sprPartcularDetails_Sheet1.Cells(2, 1).Text).ToString() & "," & _
                          "WorkerSharePayable1=" & Val(sprPartcularDetails_Sheet1.Cells(0, 2).Text).ToString() & "," & _
                          "EmployerSharePayable1=" & Val(sprPartcularDetails_Sheet1.Cells(0, 3).Text).ToString() & "," & _
                          "EmployerSharePayable2=" & Val(sprPartcularDetails_Sheet1.Cells(1, 3).Text).ToString() & "," & _
                          "EmployerSharePayable3=" & Val(sprPartcularDetails_Sheet1.Cells(2, 3).Text).ToString() & "," & _
                          "WorkerShareRemiteed=" & Val(sprPartcularDetails_Sheet1.Cells(0, 4).Text).ToString() & "," & _
                          "EmployerShareRemitted1=" & Val(sprPartcularDetails_Sheet1.Cells(0, 5).Text).ToString() & "," & _
                          "EmployerShareRemitted2=" & Val(sprPartcularDetails_Sheet1.Cells(1, 5).Text).ToString() & "," & _
                          "EmployerShareRemiteed3=" & Val(sprPartcularDetails_Sheet1.Cells(2, 5).Text).ToString() & "," & _
                          "AdministrativeCharge1=" & Val(sprPartcularDetails_Sheet1.Cells(0, 6).Text).ToString() & "," & _
                          "AdministrativeCharge2=" & Val(sprPartcularDetails_Sheet1.Cells(2, 6).Text).ToString() & "," & _
                          "RemittedAdminCharge1=" & Val(sprPartcularDetails_Sheet1.Cells(0, 7).Text).ToString() & "," & _
                          "RemittedAdminCharge2=" & Val(sprPartcularDetails_Sheet1.Cells(2, 7).Text).ToString() & "," & _
                          "Remittancedate1=@Remittancedate1," & _
                          "RemittenceDate2=@RemittenceDate2," & _
                          "RemittenceDate3=@RemittenceDate3," & _
                          "TotalEmployees=" & Val(txtTotalNoOfEmployees.Text).ToString() & "," & _
                          "Contract=" & Val(txtContract.Text).ToString() & "," & _
                          "Rest=" & Val(txtRest.Text).ToString() & "," & _
                          "total=" & Val(txtTotal.Text).ToString() & "," & _
                          "BankName1=@BankName1," & _
                          "BankName2=@BankName2," & _
                          "EPFLastMonthSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(0, 1).Text).ToString() & "," & _
                          "EPFNewSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(1, 1).Text).ToString() & "," & _
                          "EPFLeftSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(2, 1).Text).ToString() & "," & _
                          "EPFTotalSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(3, 1).Text).ToString() & "," & _
                          "PSLastSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(0, 2).Text).ToString() & "," & _
                          "PSNewSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(1, 2).Text).ToString() & "," & _
                          "PSLeftSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(2, 2).Text).ToString() & "," & _
                          "PSTotalSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(3, 2).Text).ToString() & "," & _
                          "EDLILastSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(0, 3).Text).ToString() & "," & _
                          "EDLINewSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(1, 3).Text).ToString() & "," & _
                          "EDLILeftSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(2, 3).Text).ToString() & "," & _
                          "EDLITotalSubscriber=" & Val(sprSubscribersDetails_Sheet1.Cells(3, 3).Text).ToString() & "," & _
                          "EsttName1=@EsttName1," & _
                          "EsttName2=@EsttName2," & _
                          "RegionOffice = @RegionOffice, " & _
                          " WorkerEPSShare1 =" & Val(sprPartcularDetails_Sheet1.Cells(1, 2).Text).ToString() & "," & _
                          " WorkerEPSShare2=" & Val(sprPartcularDetails_Sheet1.Cells(1, 4).Text).ToString() & _
                          " Where AssesseeNo=" & intForm12AAssesseeno.ToString() & " And AY=@AY And MonthOfStatement=@MonthOfStatement And ReturnSeqID=@ReturnSeqID"


                ' A fresh command replaces the one held in sqlCmdTPForms. Its parameter set
                ' differs from the insert's: @Branch is absent and @ReturnSeqID is added.
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@EstablishmentStatus", txtEstablishmentStatus.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@GroupCode", txtGroupCode.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@CodeNo", txtCodeNo.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@ContributionRate", txtContributionrate.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@Remittancedate1", sprPartcularDetails_Sheet1.Cells(0, 8).Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@RemittenceDate2", sprPartcularDetails_Sheet1.Cells(1, 8).Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@RemittenceDate3", sprPartcularDetails_Sheet1.Cells(2, 8).Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@BankName1", txtBankName1.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@BankName2", txtBankname2.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@EsttName1", txtEsttname1.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@EsttName2", txtEsttName2.Text & "")
                sqlCmdTPForms.Parameters.AddWithValue("@RegionOffice", cboRegionOffice.Text & "")
                ' @AY and @MonthOfStatement are used only in the Where clause here, so changing
                ' the month combo before saving targets another month's row.
                sqlCmdTPForms.Parameters.AddWithValue("@AY", strAY & "")
                sqlCmdTPForms.Parameters.AddWithValue("@MonthOfStatement", cboMonth.Text & "")
                ' If the entry has no hyphen, Split returns the whole text as element 0, so the
                ' entire trimmed entry becomes ReturnSeqID.
                sqlCmdTPForms.Parameters.AddWithValue("@ReturnSeqID", strChallanNumber(0).ToString().Trim())
                ' If no row matches the AssesseeNo, AY, month and ReturnSeqID, the statement
                ' changes nothing and raises no error. The returned count is ignored, so SaveForm
                ' finishes exactly as it does after a real update.
                sqlCmdTPForms.ExecuteNonQuery()

            End If
        End If
        ' This is reached on success and on a failed check, but not after an error, so the form
        ' leaves New or update mode only on those paths.
        lblStatus.Visible = False
        ' Both mode flags are cleared together, so the next save needs New or an update action
        ' again. On the insert path, the month handler called above ran while blnNewChallan was
        ' still True.
        blnNewChallan = False
        blnUpdate = False
' Shared cleanup for the normal path and the Resume from L1. It restores the default cursor.
L0:     StrSql = Nothing : strChallanNumber = Nothing
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Me.Cursor = Windows.Forms.Cursors.Default
        ' Stops the normal path before the handler. Without it, control would fall into L1, log an
        ' empty error and reach Resume with no active error, which raises a runtime error of its
        ' own.
        Exit Sub
' Error handler: it logs the message together with the form and method name, so the log shows
' where the save failed.
L1:     LogError(Err.Description, "frmForm12A - SaveForm", True)
        ' Resume L0 clears the error and runs the cleanup, so the caller gets no exception and
        ' continues as if SaveForm had returned normally.
        Resume L0
    End Sub


End Class
