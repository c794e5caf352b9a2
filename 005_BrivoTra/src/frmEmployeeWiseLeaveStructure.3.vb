Imports System
Imports System.Runtime.InteropServices
Imports FarPoint.Win.Spread

Partial Public Class frmEmployeeWiseLeaveStructure
    Inherits System.Windows.Forms.Form

    Dim dsLeavMaster As New DataSet
    Dim dsLeaveStructure As New DataSet
    Dim dsLeavesUtilised As New DataSet
    Dim dsEmployee As New DataSet

    Private adLeaveMaster As New SqlClient.SqlDataAdapter

    Private lstLeaves As New ListBox

    ''' <summary>
    ''' Writes the leave-master grid back to OrgEmpleaveMaster and makes sure the attendance
    ''' register has the columns each leave needs. It first reads which register columns already
    ''' exist. It then builds one batch of updates and inserts, plus one list of missing columns.
    ''' The batch runs and the master is reloaded before the ALTER is issued.
    ''' </summary>
    Private Sub btnSaveLeave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveLeave.Click
        Try
            ' The flag is raised by editing sprOrgLeaves, by deleting a cell with the Delete key,
            ' and by inserting or removing rows from the context menu on the master grid. Without
            ' it, Save only hides the panel.
            If blnLeaveMasterChanged = True Then
                Dim aaEmpAttAnn As New SqlClient.SqlDataAdapter
                Dim strFilter As String
                Dim dsLeavesRec As New DataSet()
                Dim strAlterColumn As String
                Dim lstParams As New List(Of SqlClient.SqlParameter)
                ' StrSql is a shared string. It first holds the schema query and is then reused as
                ' the accumulator for the update and insert batch.
                StrSql = ""
                strAlterColumn = ""
                ' Every column outside this fixed list is treated as a leave or encashment column
                ' that already exists in the attendance register.
                StrSql = "Select Column_name 'ColName' From INFORMATION_SCHEMA.COLUMNS Where Table_name='Employee Attaindence Register' And " & _
                        " Column_name Not In ('DeductorAssesseeNo','DeductorId','EmployeeId','EmpName','ClassName','AY','MonthName','WorhinkDays'," & _
                        " 'Unpaidleaves','TotalLeaves','NoOfShift','OvertimrHrs','Commission')"
                ' The adapter runs on cnTpForms, and the resulting column list is a snapshot taken
                ' before any grid row is looked at.
                aaEmpAttAnn = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                aaEmpAttAnn.Fill(dsLeavesRec, "AttenSchema")
                ' The batch text is emptied here, because the loop treats an empty StrSql as the
                ' cue to write the first statement without a leading new line.
                StrSql = ""
                ' Column 0 of the master grid is the leave ID, column 1 the leave name and column
                ' 2 the remark. Rows whose name is blank after trimming are skipped entirely.
                For i As Integer = 0 To (sprOrgLeaves_Sheet1.NonEmptyRowCount - 1) Step 1
                    If Trim(sprOrgLeaves_Sheet1.Cells(i, 1).Text) <> "" Then
                        ' Val turns a blank or non-numeric ID cell into 0. That row then falls to
                        ' the insert branch, unless a loaded master row has ID 0.
                        strFilter = "PaidLeaveID=" & Val(sprOrgLeaves_Sheet1.Cells(i, 0).Text).ToString & ""
                        ' A row whose ID matches a loaded master row is updated. Any other row
                        ' with a name is inserted as a new leave type.
                        If dsLeavMaster.Tables(0).Select(strFilter).Length > 0 Then
                            ' The first statement starts the batch and later ones are appended
                            ' after a new line, so one round trip carries every change.
                            If StrSql = "" Then
                                StrSql = "Update OrgEmpleaveMaster Set " & _
                                        "PaidLeave=@PaidLeave" & i.ToString & " ," & _
                                        "Remark=@Remark" & i.ToString & " Where " & _
                                        " DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And PaidLeaveID=" & Val(sprOrgLeaves_Sheet1.Cells(i, 0).Text).ToString
                            Else
                                StrSql = StrSql & vbNewLine & "Update OrgEmpleaveMaster Set " & _
                                        "PaidLeave=@PaidLeave" & i.ToString & " ," & _
                                        "Remark=@Remark" & i.ToString & " Where " & _
                                        " DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And PaidLeaveID=" & Val(sprOrgLeaves_Sheet1.Cells(i, 0).Text).ToString
                            End If

                            ' The cached master rows are kept in step with the grid edits.
                            dsLeavMaster.Tables(0).Select(strFilter)(0).Item("PaidLeave") = sprOrgLeaves_Sheet1.Cells(i, 1).Text
                            dsLeavMaster.Tables(0).Select(strFilter)(0).Item("Remark") = sprOrgLeaves_Sheet1.Cells(i, 2).Text
                        Else
                            If StrSql = "" Then
                                ' PaidLeaveID is left out of the insert and the organisation
                                ' number is written as literal text. The new row's ID is only
                                ' known after the reload further down.
                                StrSql = "Insert Into OrgEmpleaveMaster (DeductorAssesseeNo," & _
                                        "PaidLeave,Remark) Values (" & lnLeaveStructureOrganisationID.ToString & "," & _
                                        "@PaidLeave" & i.ToString & "," & _
                                        "@Remark" & i.ToString & ")"
                            Else
                                StrSql = StrSql & vbNewLine & "Insert Into OrgEmpleaveMaster (DeductorAssesseeNo," & _
                                        "PaidLeave,Remark) Values (" & lnLeaveStructureOrganisationID.ToString & "," & _
                                        "@PaidLeave" & i.ToString & "," & _
                                        "@Remark" & i.ToString & ")"
                            End If
                        End If
                        ' Parameter names carry the row index, so one batch can hold many
                        ' statements without name clashes.
                        lstParams.Add(New SqlClient.SqlParameter("@PaidLeave" & i.ToString, sprOrgLeaves_Sheet1.Cells(i, 1).Text))
                        lstParams.Add(New SqlClient.SqlParameter("@Remark" & i.ToString, sprOrgLeaves_Sheet1.Cells(i, 2).Text))

                        ' Each leave type needs its own nullable float column in the attendance
                        ' register, named exactly after the leave. The column is added only if
                        ' absent. Any "]" is doubled so the bracketed name stays valid.
                        If dsLeavesRec.Tables(0).Select("ColName='" & Replace(sprOrgLeaves_Sheet1.Cells(i, 1).Text, "'", "''") & "'").Length = 0 Then

                            ' Definitions are joined with commas into one ADD list, for example
                            ' "[Sick] [float] Null,[EncashSick] [float] Null".
                            If strAlterColumn = "" Then
                                strAlterColumn = "[" & Replace(sprOrgLeaves_Sheet1.Cells(i, 1).Text, "]", "]]") & "] [float] Null"
                            Else
                                strAlterColumn = strAlterColumn & ",[" & Replace(sprOrgLeaves_Sheet1.Cells(i, 1).Text, "]", "]]") & "] [float] Null"
                            End If
                        End If

                        ' A second column, "Encash" plus the leave name, holds encashed days for
                        ' that leave.
                        Dim strColumn As String
                        strColumn = "Encash" & sprOrgLeaves_Sheet1.Cells(i, 1).Text

                        ' This lookup, like the one for the plain leave column, checks the
                        ' snapshot read before the loop. It does not check definitions already
                        ' queued in strAlterColumn during this loop.
                        If dsLeavesRec.Tables(0).Select("ColName='" & Replace(strColumn, "'", "''") & "'").Length = 0 Then

                            If strAlterColumn = "" Then
                                strAlterColumn = "[" & Replace(strColumn, "]", "]]") & "] [float] Null"
                            Else
                                strAlterColumn = strAlterColumn & ",[" & Replace(strColumn, "]", "]]") & "] [float] Null"
                            End If
                        End If
                    End If
                Next

                ' All inserts and updates go in one batch on one command. A timeout of 0 means it
                ' waits without limit.
                If StrSql <> "" Then
                    ' The batch runs on the shared sqlCmdTPForms command object, which is replaced
                    ' here rather than reused.
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    ' Each parameter name matches the placeholder its row wrote. Row 3, for
                    ' example, supplies @PaidLeave3 and @Remark3 to whichever update or insert row
                    ' 3 produced.
                    sqlCmdTPForms.Parameters.AddRange(lstParams.ToArray())
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()

                    ' The dataset is cleared before refilling so rows from the earlier load do not
                    ' sit next to the reloaded ones.
                    adLeaveMaster = Nothing
                    dsLeavMaster.Clear()

                    ' The master is reloaded so newly inserted rows show their database IDs. Rows
                    ' are sorted by name, and those with blank IDs or names are excluded.
                    StrSql = "Select PaidLeaveID,PaidLeave,Remark,DeductorAssesseeNo" & _
                            " From [OrgEmpleaveMaster] Where DeductorAssesseeNo=" & lnLeaveStructureOrganisationID.ToString & " And PaidLeaveID Is Not Null And PaidLeaveID <> '' And PaidLeave Is Not Null And PaidLeave <> '' Order By PaidLeave"
                    adLeaveMaster = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                    adLeaveMaster.Fill(dsLeavMaster, "LeaveMaster")

                    ' Rebinding the grid to the refreshed dataset replaces whatever the user typed
                    ' with the database view of the master.
                    sprOrgLeaves.DataSource = dsLeavMaster

                    ' The column widths are set again after the rebind.
                    sprOrgLeaves_Sheet1.Columns(1).Width = 164
                    sprOrgLeaves_Sheet1.Columns(2).Width = 314

                    ' Ten blank rows are appended after the data for new entries.
                    sprOrgLeaves_Sheet1.AddUnboundRows(sprOrgLeaves_Sheet1.NonEmptyRowCount, 10)
                End If

                ' Missing columns are added in one ALTER, after the master rows are saved.
                If Trim(strAlterColumn) <> "" Then
                    ' The whole list goes in one statement, e.g. "Alter Table [Employee
                    ' Attaindence Register] Add [Sick] [float] Null,[EncashSick] [float] Null".
                    StrSql = "Alter Table [Employee Attaindence Register] Add " & strAlterColumn
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                End If
            End If
            ' The flag is cleared and the panel hidden even when nothing was edited. An exception
            ' skips these lines, so the panel stays open with the changes still flagged.
            blnLeaveMasterChanged = False
            pnlLeaveMaster.Visible = False
        Catch ex As Exception
            ' LogError is given the message and the handler's name. No database work already done
            ' in this call is undone.
            LogError(ex.Message, "btnSaveLeave_Click", True)
        Finally
            ' StrSql is cleared so the shared string does not carry this batch into later code.
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shows the leave-master panel on top of the other controls. LinkLabel1 reaches the same code.
    ''' </summary>
    Private Sub btnLeaveApplicable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeaveApplicable.Click
        pnlLeaveMaster.Visible = True
        pnlLeaveMaster.BringToFront()
    End Sub

    ''' <summary>
    ''' Any edit in the master grid marks it for saving on Save or Close.
    ''' </summary>
    Private Sub sprOrgLeaves_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprOrgLeaves.EditChange
        blnLeaveMasterChanged = True
    End Sub

    ''' <summary>
    ''' Setting MdiParent to frmTaxProMainForm makes this form open as a child window of that form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Closes the leave-master panel, first asking whether pending master edits should be saved.
    ''' </summary>
    Private Sub btnCloseLeave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseLeave.Click
        If blnLeaveMasterChanged = True Then
            ' Choosing No clears the flag, so the edits are discarded.
            If MsgBox("Do you want to save the changes made in Leaves Master?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                btnSaveLeave_Click(sender, e)
                ' The save clears the flag only when it ran without an exception, so a flag still
                ' set here keeps the panel open.
                If blnLeaveMasterChanged = True Then
                    Exit Sub
                End If
            End If
        End If
        ' Reached when nothing was changed, when the user answers No, or after a save that
        ' completed.
        blnLeaveMasterChanged = False
        pnlLeaveMaster.Visible = False
    End Sub

    ''' <summary>
    ''' Hover and leave handlers hand the button to frmAttaindenceRegForm for its visual effect, and
    ''' only while blnApplyColorTheme is set.
    ''' </summary>
    Private Sub btnCloseLeave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseLeave.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnCloseLeave)
        End If
    End Sub

    Private Sub btnCloseLeave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseLeave.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnCloseLeave)
        End If
    End Sub

    Private Sub btnSaveLeave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveLeave.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSaveLeave)
        End If
    End Sub

    Private Sub btnSaveLeave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveLeave.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSaveLeave)
        End If
    End Sub

    ''' <summary>
    ''' Checkbox and combo changes count as edits to the employee structure.
    ''' </summary>
    Private Sub sprLeaveStructure_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprLeaveStructure.ButtonClicked
        blnEmpLeaveStructureChanged = True
    End Sub

    ''' <summary>
    ''' Handles a closed drop-down in the structure grid. Only column 1, the leave, is acted on. For
    ''' that column it copies the most recent earlier structure of the same leave into the row and
    ''' works out the opening balance.
    ''' </summary>
    Private Sub sprLeaveStructure_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprLeaveStructure.ComboCloseUp
        blnEmpLeaveStructureChanged = True
        Select Case e.Column
            Case 1 'Changes the balance leaves as per selected column details.
                ' Nothing is filled in unless an employee is selected in cboEmployee.
                If cboEmployee.SelectedIndex <> -1 Then
                    ' When both the FY and the leave are blank, the whole row is cleared.
                    If Trim(sprLeaveStructure_Sheet1.Cells(e.Row, 1).Text) = "" And Trim(sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text) = "" Then
                        sprLeaveStructure_Sheet1.ClearRange(e.Row, 0, 1, sprLeaveStructure_Sheet1.ColumnCount, True)
                        Exit Sub
                    End If

                    ' -1 is the "not found" value, and the test below also rejects an ID of 0.
                    Dim lnLeaveId As Long = -1
                    ' The chosen leave name is mapped to its ID through the cached master. An
                    ' unknown name leaves the ID at -1, so nothing is filled in.
                    If dsLeavMaster.Tables(0).Select("PaidLeave='" & Replace(sprLeaveStructure_Sheet1.Cells(e.Row, 1).Text, "'", "''") & "'").Length > 0 Then
                        ' If the master holds the same name twice, the first match supplies the
                        ' ID.
                        lnLeaveId = dsLeavMaster.Tables(0).Select("PaidLeave='" & Replace(sprLeaveStructure_Sheet1.Cells(e.Row, 1).Text, "'", "''") & "'")(0).Item("PaidLeaveID")
                    End If

                    If lnLeaveId > 0 Then
                        ' If no structure has been loaded, there is no earlier year to copy from.
                        If dsLeaveStructure.Tables.Count = 0 Then
                            Exit Sub
                        End If

                        ' Only structures strictly before the selected FY count, and a descending
                        ' sort makes row 0 the most recent one. FY values are compared as text.
                        If dsLeaveStructure.Tables(0).Select("StructureEffectiveFY<'" & sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text & "' And PaidLeaveID=" & lnLeaveId.ToString & "", "StructureEffectiveFY DESC").Length > 0 Then
                            Dim dblMonthlyLeaves As Double
                            Dim dblAnnuallyLeaves As Double
                            Dim dblOldConsumedLeaves As Double
                            Dim strAy As String
                            Dim lnYearDifference As Integer
                            Dim strFilterOld As String

                            ' The same filter and sort are evaluated again for every field read
                            ' below. Row 0 of each result is always the latest structure before
                            ' the selected FY.
                            strFilterOld = "StructureEffectiveFY<'" & sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text & "' And PaidLeaveID=" & lnLeaveId.ToString & ""
                            ' Years between the selected FY and the latest earlier structure come
                            ' from the first four characters of each, e.g. "2024-25" against
                            ' "2021-22" gives 3.
                            lnYearDifference = Val(Convert.ToInt64(Strings.Left(sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text, 4)) - Convert.ToInt64(Strings.Left(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("StructureEffectiveFY"), 4)))
                            ' strAy keeps the earlier structure's full FY text. Its first four
                            ' characters become the lower bound of the consumption sum.
                            strAy = dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("StructureEffectiveFY")
                            ' dblMonthlyLeaves takes the earlier structure's BalanceLeaves, and a
                            ' null counts as 0. It is the balance that is carried into the new
                            ' year.
                            dblMonthlyLeaves = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("BalanceLeaves")) = True, 0, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("BalanceLeaves"))
                            ' The earlier annual allowance is what each skipped year contributes
                            ' to the carried balance.
                            dblAnnuallyLeaves = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("AnnuallyAllowedLeaves")) = True, 0, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("AnnuallyAllowedLeaves"))

                            ' CarryForward and EncashFlag go into the checkbox columns 2 and 3,
                            ' with nulls becoming False.
                            sprLeaveStructure_Sheet1.Cells(e.Row, 2).Value = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("CarryForward")) = True, False, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("CarryForward"))
                            sprLeaveStructure_Sheet1.Cells(e.Row, 3).Value = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("EncashFlag")) = True, False, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("EncashFlag"))
                            ' Monthly, annual and continuation figures are copied into columns 4,
                            ' 5 and 6, with nulls becoming 0. Column 5, filled here, is the annual
                            ' value used for the balance below.
                            sprLeaveStructure_Sheet1.Cells(e.Row, 4).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves")) = True, 0, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("MonthlyAllowedLeaves"))
                            sprLeaveStructure_Sheet1.Cells(e.Row, 5).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("AnnuallyAllowedLeaves")) = True, 0, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("AnnuallyAllowedLeaves"))
                            sprLeaveStructure_Sheet1.Cells(e.Row, 6).Text = IIf(IsDBNull(dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("LeavesInContinuation")) = True, 0, dsLeaveStructure.Tables(0).Select(strFilterOld, "StructureEffectiveFY DESC")(0).Item("LeavesInContinuation"))
                            ' The balance is carried forward only when the copied structure has
                            ' CarryForward set.
                            If sprLeaveStructure_Sheet1.Cells(e.Row, 2).Value = True Then
                                ' Consumption is summed from the leave's own column for AY values
                                ' from the earlier structure's start year up to, but not
                                ' including, the selected year. These are string comparisons on
                                ' four-digit years.
                                dblOldConsumedLeaves = IIf(IsDBNull(dsLeavesUtilised.Tables(0).Compute("Sum([" & sprLeaveStructure_Sheet1.Cells(e.Row, 1).Text & "])", "AY >='" & Strings.Left(strAy, 4) & "' And AY <'" & Strings.Left(sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text, 4) & "'")) = True, 0, dsLeavesUtilised.Tables(0).Compute("Sum([" & sprLeaveStructure_Sheet1.Cells(e.Row, 1).Text & "])", "AY >='" & Strings.Left(strAy, 4) & "' And AY <'" & Strings.Left(sprLeaveStructure_Sheet1.Cells(e.Row, 0).Text, 4) & "'"))
                                ' The new balance is this year's annual allowance plus the earlier
                                ' balance, plus one full annual allowance for each skipped year.
                                ' With annual 12, earlier balance 5 and a gap of 3 years: 12 + 5 +
                                ' 2 * 12 = 41.
                                sprLeaveStructure_Sheet1.Cells(e.Row, 7).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, 5).Text) + IIf(lnYearDifference > 1, dblMonthlyLeaves + (lnYearDifference - 1) * dblAnnuallyLeaves, dblMonthlyLeaves)
                                ' Leaves used since the earlier structure are subtracted, and the
                                ' result never goes below zero.
                                sprLeaveStructure_Sheet1.Cells(e.Row, 7).Text = IIf(Val(sprLeaveStructure_Sheet1.Cells(e.Row, 7).Text) - dblOldConsumedLeaves <= 0, 0, Val(sprLeaveStructure_Sheet1.Cells(e.Row, 7).Text) - dblOldConsumedLeaves)
                            Else
                                ' Without carry-forward, the balance is just this year's annual
                                ' allowance.
                                sprLeaveStructure_Sheet1.Cells(e.Row, 7).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, 5).Text)
                            End If
                        End If
                    End If
                End If
            ' Any other column only sets the changed flag above.
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Reacts to typing in the structure grid. It marks the structure as changed and checks the
    ''' monthly allowance (column 4) and the continuation figure (column 6) against their limits.
    ''' </summary>
    Private Sub sprLeaveStructure_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprLeaveStructure.EditChange
        blnEmpLeaveStructureChanged = True
        Select Case e.Column
            ' Column 4 is the monthly allowance. Columns 5, 6 and 7 to its right are annual,
            ' continuation and balance, reached here as e.Column + 1, + 2 and + 3.
            Case 4
                ' If the annual figure (column 5) is still zero when a monthly figure is entered,
                ' the row is derived from it. For example, 1.5 a month sets annual to 18,
                ' continuation to 1, and balance to 18.
                If Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text) > 0 Then
                    If Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 1).Text) = 0 Then
                        sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 1).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text) * 12
                        sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 2).Text = 1
                        ' The balance is set from the annual figure just written, not from the
                        ' typed monthly text.
                        sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 3).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 1).Text)
                    Else
                        ' The monthly figure is capped at the annual one.
                        If Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text) > Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 1).Text) Then
                            MsgBox("Monthly allowed leaves can not be greater than Anually allowed leaves.", MsgBoxStyle.Information)
                            sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column + 1).Text)
                        End If
                    End If
                End If

            ' Column 6 is leaves in continuation. Example: with monthly 2, typing 3 shows the
            ' message and resets the cell to 2.
            Case 6
                ' Continuation is capped at the monthly allowance, but only once a monthly figure
                ' is set.
                If Val(sprLeaveStructure_Sheet1.Cells(e.Row, 4).Text) <> 0 Then
                    If Val(sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text) > Val(sprLeaveStructure_Sheet1.Cells(e.Row, 4).Text) Then
                        MsgBox("No. of leaves continuation in a month should not be greater than leaves allowed in a month.", MsgBoxStyle.Information)
                        sprLeaveStructure_Sheet1.Cells(e.Row, e.Column).Text = Val(sprLeaveStructure_Sheet1.Cells(e.Row, 4).Text)
                    End If
                End If
            ' Other columns need no check beyond setting the flag.
            Case Else
        End Select
    End Sub

#Region "Event handlers of the filters, structure grid, copy panel and menu"
    ''' <summary>
    ''' Lists in cboEmployee (and in the copy panel) the organisation's employees that match the
    ''' branch, department, designation and class chosen; index 0 of a filter means all.
    ''' </summary>
    Private Sub LoadEmployeeList()
        ' Returns at once while blnLoading is set, so filter changes made then run no query.
        If blnLoading Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' IsNull keeps a missing middle or last name from turning the whole EmpName null.
            ' FirstName itself is not wrapped.
            StrSql = "Select EmployeeID,EmpID,(FirstName+' '+IsNull(MiddleName,'')+' '+IsNull(LastName,'')) As EmpName From [EmployeeInfo] Where DeductorId=@DeductorId"
            ' Each filter compares upper-cased values on both sides, so a match ignores letter
            ' case. Index 0 adds no clause.
            If cboLeaveBranch.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(Branch)=@Branch"
            If cboLeaveDepartment.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(Department)=@Department"
            If cboDesignation.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(Designation)=@Designation"
            If cboClas.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(Class)=@Class"
            ' A former employee is hidden only when LeavingDate is neither null nor an empty
            ' value.
            If chkDoNotShowLeftEmpoyee.Checked Then StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate='')"
            StrSql = StrSql & " Order By FirstName,MiddleName,LastName"
            Dim adEmployee As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", lnLeaveStructureOrgID)
            ' All four filter parameters are always added. Only those whose clause was appended
            ' are referenced by the query text.
            adEmployee.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboLeaveBranch.Text))
            adEmployee.SelectCommand.Parameters.AddWithValue("@Department", UCase(cboLeaveDepartment.Text))
            adEmployee.SelectCommand.Parameters.AddWithValue("@Designation", UCase(cboDesignation.Text))
            adEmployee.SelectCommand.Parameters.AddWithValue("@Class", UCase(cboClas.Text))
            Dim dtEmployee As New DataTable
            adEmployee.Fill(dtEmployee)

            ' blnEmployeeLoading stays raised while the combo is unbound, rebound and reset to -1.
            ' Finally lowers it again even if binding throws.
            blnEmployeeLoading = True
            cboEmployee.DataSource = Nothing
            cboEmployee.Items.Clear()
            cboEmployee.DataSource = dtEmployee
            cboEmployee.DisplayMember = "EmpName"
            cboEmployee.SelectedIndex = -1
            blnEmployeeLoading = False
            ' When the list has rows, selecting index 0 raises SelectedIndexChanged by itself.
            ' When it is empty, the handler is called directly so the screen follows the empty
            ' list.
            If dtEmployee.Rows.Count > 0 Then cboEmployee.SelectedIndex = 0 Else cboEmployee_SelectedIndexChanged(cboEmployee, EventArgs.Empty)
        Catch ex As Exception
            LogError(ex.Message, "LoadEmployeeList", True)
        Finally
            StrSql = Nothing
            blnEmployeeLoading = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each filter change, including the left-employee checkbox below, rebuilds the employee list.
    ''' </summary>
    Private Sub cboLeaveBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLeaveBranch.SelectedIndexChanged
        LoadEmployeeList()
    End Sub

    Private Sub cboLeaveDepartment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLeaveDepartment.SelectedIndexChanged
        LoadEmployeeList()
    End Sub

    Private Sub cboDesignation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDesignation.SelectedIndexChanged
        LoadEmployeeList()
    End Sub

    Private Sub cboClas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboClas.SelectedIndexChanged
        LoadEmployeeList()
    End Sub

    Private Sub chkDoNotShowLeftEmpoyee_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDoNotShowLeftEmpoyee.CheckedChanged
        LoadEmployeeList()
    End Sub

    ''' <summary>
    ''' Writes the structure rows on screen as the leave structure of the employee: for each year
    ''' in the grid the saved rows of that year are replaced. A row is kept when it has a year
    ''' (yyyy-yyyy) and a leave of the leave master.
    ''' </summary>
    Private Sub SaveLeaveStructure(ByVal lngEmployeeID As Long)
        ' Runs in two passes over the grid. The first pass collects each distinct nine-character
        ' FY, such as "2023-2024". The second deletes the employee's saved rows for those years
        ' and inserts every row that has such a year and a known leave.
        Dim lstYears As New List(Of String)
        Dim cmdSave As SqlClient.SqlCommand
        For intRow As Integer = 0 To sprLeaveStructure_Sheet1.NonEmptyRowCount - 1
            Dim strFY As String = Trim(sprLeaveStructure_Sheet1.Cells(intRow, 0).Text)
            ' Only nine-character years count. A short form like "2023-24" has seven characters,
            ' so it neither deletes nor saves anything.
            If Len(strFY) = 9 And Not lstYears.Contains(strFY) Then lstYears.Add(strFY)
        Next
        For Each strFY As String In lstYears
            StrSql = "Delete From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And StructureEffectiveFY=@FY"
            cmdSave = New SqlClient.SqlCommand(StrSql, cnTpForms)
            cmdSave.Parameters.AddWithValue("@DeductorAssesseeNo", lnLeaveStructureOrganisationID)
            cmdSave.Parameters.AddWithValue("@EmployeeID", lngEmployeeID)
            cmdSave.Parameters.AddWithValue("@FY", strFY)
            ' Each delete and insert executes separately as it is reached. An exception stops at
            ' that point, with the earlier statements already run.
            cmdSave.ExecuteNonQuery()
        Next
        StrSql = "Insert Into [EmployeeWiseLeaveStructure] (DeductorAssesseeNo,EmployeeID,PaidLeaveID,StructureEffectiveFY,CarryForward,EncashFlag," & _
                 "MonthlyAllowedLeaves,AnnuallyAllowedLeaves,LeavesInContinuation,BalanceLeaves,Remark,SetMnthlyLeaveMinMax) Values (@DeductorAssesseeNo,@EmployeeID," & _
                 "@PaidLeaveID,@FY,@CarryForward,@EncashFlag,@MonthlyAllowedLeaves,@AnnuallyAllowedLeaves,@LeavesInContinuation,@BalanceLeaves,@Remark,@SetMnthlyLeaveMinMax)"
        For intRow As Integer = 0 To sprLeaveStructure_Sheet1.NonEmptyRowCount - 1
            Dim strFY As String = Trim(sprLeaveStructure_Sheet1.Cells(intRow, 0).Text)
            ' The leave name in column 1 is turned back into its PaidLeaveID through the cached
            ' master, with any quote doubled for the filter.
            Dim drLeave() As DataRow = dsLeavMaster.Tables(0).Select("PaidLeave='" & Replace(sprLeaveStructure_Sheet1.Cells(intRow, 1).Text, "'", "''") & "'")
            ' A row with a valid year but an unknown leave is not inserted, even though that
            ' year's saved rows were deleted above.
            If Len(strFY) = 9 And drLeave.Length > 0 Then
                cmdSave = New SqlClient.SqlCommand(StrSql, cnTpForms)
                cmdSave.Parameters.AddWithValue("@DeductorAssesseeNo", lnLeaveStructureOrganisationID)
                cmdSave.Parameters.AddWithValue("@EmployeeID", lngEmployeeID)
                cmdSave.Parameters.AddWithValue("@PaidLeaveID", drLeave(0)("PaidLeaveID"))
                cmdSave.Parameters.AddWithValue("@FY", strFY)
                ' Checkbox cells are stored as 1 or 0. Numeric cells go through Val, so blanks
                ' save as 0.
                cmdSave.Parameters.AddWithValue("@CarryForward", IIf(sprLeaveStructure_Sheet1.Cells(intRow, 2).Value = True, 1, 0))
                cmdSave.Parameters.AddWithValue("@EncashFlag", IIf(sprLeaveStructure_Sheet1.Cells(intRow, 3).Value = True, 1, 0))
                cmdSave.Parameters.AddWithValue("@MonthlyAllowedLeaves", Val(sprLeaveStructure_Sheet1.Cells(intRow, 4).Text))
                cmdSave.Parameters.AddWithValue("@AnnuallyAllowedLeaves", Val(sprLeaveStructure_Sheet1.Cells(intRow, 5).Text))
                cmdSave.Parameters.AddWithValue("@LeavesInContinuation", Val(sprLeaveStructure_Sheet1.Cells(intRow, 6).Text))
                cmdSave.Parameters.AddWithValue("@BalanceLeaves", Val(sprLeaveStructure_Sheet1.Cells(intRow, 7).Text))
                cmdSave.Parameters.AddWithValue("@Remark", sprLeaveStructure_Sheet1.Cells(intRow, 8).Text)
                ' The red text colour of the leave cell is the only on-screen record of the
                ' min-max mark. It is saved here as a boolean.
                cmdSave.Parameters.AddWithValue("@SetMnthlyLeaveMinMax", sprLeaveStructure_Sheet1.Cells(intRow, 1).ForeColor = Color.Red)
                cmdSave.ExecuteNonQuery()
            End If
        Next
        StrSql = Nothing
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Read-only users who are not at admin level cannot save. Nothing is saved without a
        ' selected employee either.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        If cboEmployee.SelectedIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Item 0 of the bound row is EmployeeID, the first column of the query in
            ' LoadEmployeeList.
            SaveLeaveStructure(cboEmployee.Items(cboEmployee.SelectedIndex)(0))
            blnEmpLeaveStructureChanged = False
            MsgBox("Leave Structure saved successfully.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
        ' The selected-employee handler runs after the Try block whether the save worked or
        ' failed.
        cboEmployee_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' On Yes the structure is saved and the form closes, whatever the save's outcome. On No the
    ''' edits are dropped.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If blnEmpLeaveStructureChanged = True Then
            If MsgBox("Do you want to save the changes made in Leave Structure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                btnSave_Click(sender, e)
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>Lists the other employees in the copy panel, to copy the structure on screen to.</summary>
    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' Needs a selected employee and at least one filled structure row. Or evaluates both
        ' conditions.
        If cboEmployee.SelectedIndex = -1 Or sprLeaveStructure_Sheet1.NonEmptyRowCount = 0 Then Exit Sub
        Dim intRow As Integer = 0
        sprEmpList_Sheet1.RowCount = 0
        ' The grid is first sized for every employee, then trimmed to the rows written. With 5
        ' employees in the combo, for example, 4 rows remain.
        sprEmpList_Sheet1.RowCount = cboEmployee.Items.Count
        For intItem As Integer = 0 To cboEmployee.Items.Count - 1
            If intItem <> cboEmployee.SelectedIndex Then
                ' Column 0 keeps the EmployeeID that btnApply passes to SaveLeaveStructure.
                ' Columns 1 and 2 show the code and name.
                sprEmpList_Sheet1.Cells(intRow, 0).Text = cboEmployee.Items(intItem)("EmployeeID").ToString
                sprEmpList_Sheet1.Cells(intRow, 1).Text = cboEmployee.Items(intItem)("EmpID").ToString
                sprEmpList_Sheet1.Cells(intRow, 2).Text = cboEmployee.Items(intItem)("EmpName").ToString
                sprEmpList_Sheet1.Cells(intRow, 3).Value = False
                intRow = intRow + 1
            End If
        Next
        sprEmpList_Sheet1.RowCount = intRow
        ' The select-all box starts unticked each time the panel opens.
        CheckBox1.Checked = False
        pnlCopyLeaveStructure.Visible = True
        pnlCopyLeaveStructure.BringToFront()
    End Sub

    ''' <summary>
    ''' Ticks or unticks every employee in the copy list at once.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        For intRow As Integer = 0 To sprEmpList_Sheet1.RowCount - 1
            sprEmpList_Sheet1.Cells(intRow, 3).Value = CheckBox1.Checked
        Next
    End Sub

    ''' <summary>Saves the structure on screen for every ticked employee of the copy panel.</summary>
    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' The same read-only rule as btnSave_Click applies.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim intCopied As Integer = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            For intRow As Integer = 0 To sprEmpList_Sheet1.RowCount - 1
                ' Only ticked rows with a positive ID are saved.
                If sprEmpList_Sheet1.Cells(intRow, 3).Value = True And Val(sprEmpList_Sheet1.Cells(intRow, 0).Text) > 0 Then
                    ' SaveLeaveStructure reads the structure grid each time, so every ticked
                    ' employee gets the rows currently on screen. An exception ends the loop with
                    ' the earlier employees already saved, and the panel stays open.
                    SaveLeaveStructure(Val(sprEmpList_Sheet1.Cells(intRow, 0).Text))
                    intCopied = intCopied + 1
                End If
            Next
            MsgBox("Leave Structure copied to " & intCopied.ToString & " employee(s).", MsgBoxStyle.Information)
            pnlCopyLeaveStructure.Visible = False
        Catch ex As Exception
            LogError(ex.Message, "btnApply_Click", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Hides the copy panel without saving anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        pnlCopyLeaveStructure.Visible = False
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        btnLeaveApplicable_Click(sender, e)
    End Sub

    ''' <summary>The grid the menu acts on: the leave master or the employee's structure.</summary>
    Private Function MenuSheet() As FarPoint.Win.Spread.SheetView
        ' The master grid is used whenever it is active or its panel is visible. Otherwise the
        ' employee's structure grid is used.
        If Me.ActiveControl Is sprOrgLeaves Or pnlLeaveMaster.Visible Then Return sprOrgLeaves_Sheet1
        Return sprLeaveStructure_Sheet1
    End Function

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The min-max mark exists only for structure rows, so the item is disabled for the master.
        mnuSetMonthlyLeaveMinMax.Enabled = MenuSheet() Is sprLeaveStructure_Sheet1
    End Sub

    Private Sub InsertRowsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertRowsToolStripMenuItem.Click
        Dim shtMenu As FarPoint.Win.Spread.SheetView = MenuSheet()
        ' With no active row (-1), Math.Max inserts at the top. Otherwise the blank row goes above
        ' the active one.
        Dim intRow As Integer = Math.Max(shtMenu.ActiveRowIndex, 0)
        shtMenu.AddRows(intRow, 1)
        ' Inserting marks whichever grid was changed, so its Save or Close prompt follows.
        If shtMenu Is sprLeaveStructure_Sheet1 Then blnEmpLeaveStructureChanged = True Else blnLeaveMasterChanged = True
    End Sub

    Private Sub DeleteRowssToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteRowssToolStripMenuItem.Click
        Dim shtMenu As FarPoint.Win.Spread.SheetView = MenuSheet()
        Dim intRow As Integer = shtMenu.ActiveRowIndex
        ' Rows past the last filled row are not deleted, and the user must confirm.
        If intRow = -1 Or intRow >= shtMenu.NonEmptyRowCount Then Exit Sub
        If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        shtMenu.RemoveRows(intRow, 1)
        If shtMenu Is sprLeaveStructure_Sheet1 Then blnEmpLeaveStructureChanged = True Else blnLeaveMasterChanged = True
    End Sub

    Private Sub PrintPreviewSheetToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewSheetToolStripMenuItem.Click
        ' The slash sequences are header codes passed to PrintSpreadSheet. The structure print
        ' adds the selected employee's name after the organisation name from lblnAME.
        Dim strHeader As String = "/fz""11""/c/fb1Leave Structure" & "/n/fz""11""/n/c/fb1" & lblnAME.Text
        If MenuSheet() Is sprOrgLeaves_Sheet1 Then
            PrintSpreadSheet(sprOrgLeaves, "/fz""11""/c/fb1Leaves Master" & "/n/fz""11""/n/c/fb1" & lblnAME.Text, "Generated On:" & CStr(DateTime.Now))
        Else
            PrintSpreadSheet(sprLeaveStructure, strHeader & "/n/fz""10""/n/c/fb1" & cboEmployee.Text, "Generated On:" & CStr(DateTime.Now))
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected leave rows so that their monthly leaves count as both the minimum and the
    ''' maximum of a month (shown in red; saved as SetMnthlyLeaveMinMax); a marked row is unmarked.
    ''' </summary>
    Private Sub mnuSetMonthlyLeaveMinMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetMonthlyLeaveMinMax.Click
        ' Works on the active structure row, and only within the filled rows.
        Dim intRow As Integer = sprLeaveStructure_Sheet1.ActiveRowIndex
        If intRow = -1 Or intRow >= sprLeaveStructure_Sheet1.NonEmptyRowCount Then Exit Sub
        ' The colour itself is the state: red means marked, and any other colour counts as
        ' unmarked and turns red.
        If sprLeaveStructure_Sheet1.Cells(intRow, 1).ForeColor = Color.Red Then
            sprLeaveStructure_Sheet1.Cells(intRow, 1).ForeColor = Color.Black
        Else
            sprLeaveStructure_Sheet1.Cells(intRow, 1).ForeColor = Color.Red
        End If
        blnEmpLeaveStructureChanged = True
    End Sub

    Private Sub sprLeaveStructure_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprLeaveStructure.KeyDown
        ' Ctrl+F opens the shared search for this grid. Delete clears the active cell only when it
        ' is selected, and marks the structure changed.
        Dim intRow As Integer = sprLeaveStructure_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprLeaveStructure_Sheet1.ActiveColumnIndex
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprLeaveStructure, Keys.F)
        ElseIf e.KeyCode = Keys.Delete And intRow <> -1 And intCol <> -1 Then
            If sprLeaveStructure_Sheet1.IsSelected(intRow, intCol) Then
                sprLeaveStructure_Sheet1.Cells(intRow, intCol).ResetText()
                blnEmpLeaveStructureChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same keys as the structure grid. Delete is refused in column 0 by the intCol &gt; 0 test.
    ''' </summary>
    Private Sub sprOrgLeaves_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprOrgLeaves.KeyDown
        Dim intRow As Integer = sprOrgLeaves_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprOrgLeaves_Sheet1.ActiveColumnIndex
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprOrgLeaves, Keys.F)
        ElseIf e.KeyCode = Keys.Delete And intRow <> -1 And intCol > 0 Then
            ' The leave ID (column 0) stays; it ties the structures to the leave.
            If sprOrgLeaves_Sheet1.IsSelected(intRow, intCol) Then
                sprOrgLeaves_Sheet1.Cells(intRow, intCol).ResetText()
                blnLeaveMasterChanged = True
            End If
        End If
    End Sub

    Private Sub sprEmpList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprEmpList.KeyDown
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprEmpList, Keys.F)
        End If
        ' Any N press, with or without modifiers, calls the search with Keys.N.
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprEmpList, Keys.N)
        End If
    End Sub

    Private Sub sprLeaveStructure_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprLeaveStructure.TextTipFetch
        ' Columns outside the sheet, such as a negative index, get no tip.
        If e.Column < 0 Or e.Column >= sprLeaveStructure_Sheet1.ColumnCount Then Exit Sub
        e.ShowTip = True
        Select Case e.Column
            Case 0 : e.TipText = "Financial year from which the structure is effective (e.g. 2023-2024)."
            Case 1 : e.TipText = "Paid leave from the Leaves Master. Shown in red when monthly leaves are set as min. and max."
            Case 4 : e.TipText = "Leaves allowed in a month. Can not be greater than annually allowed leaves."
            Case 6 : e.TipText = "Leaves in continuation in a month. Can not be greater than leaves allowed in a month."
            ' Columns without a custom text show their header label.
            Case Else : e.TipText = sprLeaveStructure_Sheet1.Columns(e.Column).Label
        End Select
    End Sub

    ''' <summary>
    ''' Every master column shows its header label as the tip.
    ''' </summary>
    Private Sub sprOrgLeaves_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprOrgLeaves.TextTipFetch
        If e.Column < 0 Or e.Column >= sprOrgLeaves_Sheet1.ColumnCount Then Exit Sub
        e.ShowTip = True
        e.TipText = sprOrgLeaves_Sheet1.Columns(e.Column).Label
    End Sub

    ''' <summary>
    ''' The copy panel's buttons use the same theme effects as the other buttons.
    ''' </summary>
    Private Sub Button2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(Button2)
        End If
    End Sub

    Private Sub Button2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(Button2)
        End If
    End Sub

    Private Sub btnApply_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnApply)
        End If
    End Sub

    Private Sub btnApply_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnApply)
        End If
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnClose)
        End If
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnClose)
        End If
    End Sub

    Private Sub btnCopy_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnCopy)
        End If
    End Sub

    Private Sub btnCopy_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnCopy)
        End If
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSave)
        End If
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSave)
        End If
    End Sub

#End Region
End Class
