Imports System.Data.SqlClient

Partial Public Class frmRequestApproval
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the approval grid from [Employee Request] joined to [EmployeeInfo] for the date
    ''' range and the branch, department and status filters. The other handlers call it as their
    ''' shared refresh. Cell tags carry state for later actions: column 0's Tag holds the decision
    ''' state, column 1's Tag holds ReqSrNo and column 4's Tag holds Class. Column 0's text holds
    ''' EmployeeID, which SelectedRequestRows uses to tell request rows from blank ones.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        Dim RowNo As Integer
        Try

            ' The form is disabled while loading because Application.DoEvents runs inside the read
            ' loop. Without this, a click or key press could start a second load on the shared
            ' command and reader. Finally turns it back on.
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
            ' Resetting to zero first drops the previous rows, including locked approved ones,
            ' before 50 blank rows are given.
            sprApprovalList_Sheet1.RowCount = 0
            sprApprovalList_Sheet1.RowCount = 50 'LimitForRows
            ' Leaving here still runs Finally, so the cursor is restored and the grid stays empty.
            If cboBranch.SelectedIndex = -1 Then Exit Sub
            ' If either box does not parse as a date, the method leaves the 50 blank rows and runs
            ' no query.
            If IsDate(mskFromdate.Text) = False Or IsDate(mskToDate.Text) = False Then Exit Sub
            Dim strColor As String
            Dim fromdate As Date
            ' Writing mskToDate below raises mskToDate_TextChanged, which resets the grid to 50
            ' blank rows again. That does no harm here because the grid has just been emptied.
            If mskFromdate.Text = mskToDate.Text Then
                fromdate = CType(mskFromdate.Text, Date)
                ' Equal from and to dates are widened by one day, e.g. 05/03/2024 to 05/03/2024
                ' becomes 05/03/2024 to 06/03/2024. The <= bound then reaches past midnight of the
                ' chosen day, and the new end date is written back into the box.
                mskToDate.Text = DateAdd(DateInterval.Day, Convert.ToDouble(1), DateValue(Format(fromdate, "dd/MM/yyyy HH:mm:ss")))
            End If
            ' The query is scoped to the current intDeductorId and intDeductorAssesseeNo.
            ' DateValue parses each box, and the date is written month first for the query, so a
            ' day of 05/03/2024 read day first is sent as '03/05/2024'.
            StrSql = "Select A.FirstName,A.MiddleName,A.LastName,A.Class," _
            & "B.* From [EmployeeInfo] A ,[Employee Request] B" _
            & " Where A.EmployeeId=B.EmployeeID And A.DeductorId=" & intDeductorId.ToString _
            & " And B.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
            & " And  B.RequestDate>='" & Format(DateValue(mskFromdate.Text), "MM/dd/yyyy") _
            & "' And B.RequestDate<='" & Format(DateValue(mskToDate.Text), "MM/dd/yyyy") & "'"

            'Selection Criteria 

            Select Case cboBranch.SelectedIndex
                Case -1, 0
                    ' Except for ADMIN or office type index 2, an "All" branch choice is limited
                    ' to the user's permitted branches. Both sides are uppercased so the name
                    ' matches regardless of case.
                    If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                        ' The subquery reads permitted branches only for the same
                        ' DeductorAssesseeNo as the requests, matched on the @UserName parameter
                        ' bound below.
                        StrSql = StrSql & " And A.Branch In (Select Branchpermitted From [UserBranchPermission]" _
                        & " Where Upper(UserName)=@UserName" _
                        & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    Else
                        ' No branch clause is added, so requests from every branch of the deductor
                        ' are listed.
                        StrSql = StrSql
                    End If
                Case Else
                    ' @Branch is bound to the combo's display text, so the text must equal
                    ' A.Branch for rows to match.
                    StrSql = StrSql & " And A.Branch=@Branch"
            End Select

            ' Index 0 or no selection adds no department clause. Any other index filters on
            ' @Department, which is bound to the combo's text.
            Select Case cboDepartment.SelectedIndex
                Case -1, 0
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And A.Department=@Department"
            End Select

            ' Show_R keeps ERUA 1 or null and Show_U keeps only 0. Any other setting adds no
            ' filter.
            If frmOrganisationIndex.varRUSDA = frmOrganisationIndex.RUSDA.Show_R Then
                StrSql += " And (A.ERUA=1 Or A.ERUA Is Null)"
            ElseIf frmOrganisationIndex.varRUSDA = frmOrganisationIndex.RUSDA.Show_U Then
                StrSql += " And A.ERUA=0"
            End If

            ' Index 2 lists status 1, which the loop below shows as "Y". Index 3 lists status 2,
            ' which it shows as "N".
            Select Case cboStatus.SelectedIndex
                Case -1, 0
                    StrSql = StrSql
                Case 1
                    ' Pending covers both a null status and 0.
                    StrSql = StrSql & " And (B.ApproveStatus Is Null Or B.ApproveStatus = 0)"
                Case 2
                    StrSql = StrSql & " And B.ApproveStatus Is Not Null And B.ApproveStatus =1"
                Case 3
                    StrSql = StrSql & " And B.ApproveStatus Is Not Null And B.ApproveStatus=2"
            End Select
            ' blnAlwaysSortEmployeeByCode takes precedence over blnSortEmployeeBySrNo. First name
            ' is the order only when neither flag is set.
            If blnAlwaysSortEmployeeByCode Then
                StrSql = StrSql & " Order By A.EmpID"
            ElseIf blnSortEmployeeBySrNo Then
                StrSql = StrSql & " Order By A.SrNo"
            Else
                StrSql = StrSql & " Order By A.FirstName "
            End If
            ' Within the chosen employee order, requests are listed by date.
            StrSql = StrSql & "  , B.RequestDate"

            CheckDatabaseConnection()

            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' A CommandTimeout of 0 makes ADO.NET wait without limit, so a slow query over a wide
            ' date range is never cut off.
            sqlCmdTPForms.CommandTimeout = 0
            ' All three parameters are always added. The statement only uses those that its
            ' clauses put into the text.
            sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
            sqlCmdTPForms.Parameters.AddWithValue("@Branch", cboBranch.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Department", cboDepartment.Text)
            ' The reader is kept in the form-level sqlReaderTPForms so that Finally can close it
            ' after an error.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' With no rows, the grid keeps its 50 blank rows.
            If sqlReaderTPForms.HasRows Then
                While (sqlReaderTPForms.Read())
                    ' The grid grows one row at a time so there is always a spare row past the
                    ' last request.
                    If RowNo >= sprApprovalList_Sheet1.RowCount - 1 Then
                        sprApprovalList_Sheet1.RowCount = sprApprovalList_Sheet1.RowCount + 1
                    End If

                    ' This keeps the window painting while a long result loads.
                    Application.DoEvents()
                    ' Column 0's text is read back by SelectedRequestRows to find request rows, by
                    ' mnuDeleteRows_Click as @EmployeeID, and by
                    ' SendMessageToolStripMenuItem_Click as the message recipient.
                    sprApprovalList_Sheet1.Cells(RowNo, 0).Text = sqlReaderTPForms!EmployeeID
                    sprApprovalList_Sheet1.Cells(RowNo, 1).Text = sqlReaderTPForms!RequestTypeID
                    ' The Tag keeps ReqSrNo so a row can be traced back to its request.
                    sprApprovalList_Sheet1.Cells(RowNo, 1).Tag = sqlReaderTPForms!ReqSrNo
                    ' Column 2 holds the type ID again. It is the copy read back as a number for
                    ' the AttCodeID lookup below.
                    sprApprovalList_Sheet1.Cells(RowNo, 2).Text = sqlReaderTPForms!RequestTypeID
                    ' ToString formats the date with the current culture's date format.
                    sprApprovalList_Sheet1.Cells(RowNo, 3).Text = sqlReaderTPForms!RequestDate.ToString
                    ' strName is a shared field reused across rows. Trim strips only the outer
                    ' spaces, so an empty middle name still leaves two spaces between the first
                    ' and last names.
                    strName = sqlReaderTPForms!FirstName.ToString
                    strName = strName & Space(1) & sqlReaderTPForms!MiddleName.ToString
                    strName = strName & Space(1) & sqlReaderTPForms!LastName.ToString
                    sprApprovalList_Sheet1.Cells(RowNo, 4).Text = Trim(strName)
                    ' Class is kept in the Tag and is not shown in any column.
                    sprApprovalList_Sheet1.Cells(RowNo, 4).Tag = sqlReaderTPForms!Class.ToString

                    ' Val turns non-numeric text into 0. A type with no AttCodeID match leaves
                    ' column 5 blank and uncoloured.
                    If dsReqType.Tables(0).Select("AttCodeID=" & Val(sprApprovalList_Sheet1.Cells(RowNo, 2).Text).ToString & "").Length > 0 Then

                        ' When several rows share one AttCodeID, the first row that Select returns
                        ' supplies both the code text and the colour.
                        sprApprovalList_Sheet1.Cells(RowNo, 5).Text = dsReqType.Tables(0).Select("AttCodeID=" & Val(sprApprovalList_Sheet1.Cells(RowNo, 2).Text).ToString & "")(0).Item("AttCode").ToString
                        strColor = dsReqType.Tables(0).Select("AttCodeID=" & Val(sprApprovalList_Sheet1.Cells(RowNo, 2).Text).ToString & "")(0).Item("AttCodeColor").ToString
                        If Trim(strColor) <> "" Then
                            ' The colour text is read as Int64 and then narrowed to an Int32 ARGB
                            ' value. A value outside the Int32 range raises an error and ends the
                            ' load in the Catch.
                            sprApprovalList_Sheet1.Cells(RowNo, 5).BackColor = Color.FromArgb(CInt(Convert.ToInt64(strColor)))
                        End If
                    End If

                    sprApprovalList_Sheet1.Cells(RowNo, 6).Text = sqlReaderTPForms!LeaveType.ToString
                    sprApprovalList_Sheet1.Cells(RowNo, 7).Text = sqlReaderTPForms!NoOfDay.ToString
                    ' A null date becomes "", which leaves the cell blank instead of holding
                    ' DBNull.
                    sprApprovalList_Sheet1.Cells(RowNo, 8).Value = IIf(IsDBNull(sqlReaderTPForms!DateFrom), "", sqlReaderTPForms!DateFrom)
                    sprApprovalList_Sheet1.Cells(RowNo, 9).Value = IIf(IsDBNull(sqlReaderTPForms!DateTo), "", sqlReaderTPForms!DateTo)
                    ' Times are shown only when in and out differ, so a request with equal or
                    ' both-null times leaves columns 10 and 11 empty.
                    If IIf(IsDBNull(sqlReaderTPForms!InTime), "", sqlReaderTPForms!InTime).ToString <> IIf(IsDBNull(sqlReaderTPForms!OutTime), "", sqlReaderTPForms!OutTime).ToString Then
                        ' The same null-to-blank rule is used here, so an in time with a null out
                        ' time shows the in time and a blank out time.
                        sprApprovalList_Sheet1.Cells(RowNo, 10).Value = IIf(IsDBNull(sqlReaderTPForms!InTime), "", sqlReaderTPForms!InTime)
                        sprApprovalList_Sheet1.Cells(RowNo, 11).Value = IIf(IsDBNull(sqlReaderTPForms!OutTime), "", sqlReaderTPForms!OutTime)

                    End If
                    sprApprovalList_Sheet1.Cells(RowNo, 12).Text = sqlReaderTPForms!Responsibility.ToString

                    ' Null extra-work and comp-off values are also written as blank cells.
                    sprApprovalList_Sheet1.Cells(RowNo, 13).Value = IIf(IsDBNull(sqlReaderTPForms!ExtraWorkDate), "", sqlReaderTPForms!ExtraWorkDate)
                    sprApprovalList_Sheet1.Cells(RowNo, 14).Value = IIf(IsDBNull(sqlReaderTPForms!COffLeave), "", sqlReaderTPForms!COffLeave)
                    sprApprovalList_Sheet1.Cells(RowNo, 15).Text = IIf(IsDBNull(sqlReaderTPForms!OptionalHoliday), "", sqlReaderTPForms!OptionalHoliday)
                    sprApprovalList_Sheet1.Cells(RowNo, 16).Text = sqlReaderTPForms!Remark.ToString
                    ' A null or 0 status means pending and 1 means approved. Any other value
                    ' is shown as disapproved. Column 0's Tag carries "", 1 or 2 for this state.
                    If IsDBNull(sqlReaderTPForms!ApproveStatus) OrElse sqlReaderTPForms!ApproveStatus = 0 Then
                        sprApprovalList_Sheet1.Cells(RowNo, 17).Text = "" 'Pending
                        sprApprovalList_Sheet1.Cells(RowNo, 0).Tag = "" 'Pending
                    ElseIf (sqlReaderTPForms!ApproveStatus = 1) Then
                        'Approved
                        sprApprovalList_Sheet1.Cells(RowNo, 17).Text = "Y"
                        ' Approved and disapproved rows both show the stored remark, approver and
                        ' approval time in columns 18 to 20.
                        sprApprovalList_Sheet1.Cells(RowNo, 18).Text = sqlReaderTPForms!ApprovalRemark.ToString
                        sprApprovalList_Sheet1.Cells(RowNo, 19).Text = sqlReaderTPForms!ApproveBY.ToString
                        sprApprovalList_Sheet1.Cells(RowNo, 20).Text = sqlReaderTPForms!ApproveON.ToString
                        sprApprovalList_Sheet1.Cells(RowNo, 0).Tag = 1
                        ' Locking marks an approved row as final. mnuApproveRequest_Click skips
                        ' locked rows, and mnuDeleteRows_Click removes them from its list.
                        sprApprovalList_Sheet1.Rows(RowNo).Locked = True


                    Else
                        'Disapproved
                        sprApprovalList_Sheet1.Cells(RowNo, 17).Text = "N"
                        sprApprovalList_Sheet1.Cells(RowNo, 18).Text = sqlReaderTPForms!ApprovalRemark.ToString
                        sprApprovalList_Sheet1.Cells(RowNo, 19).Text = sqlReaderTPForms!ApproveBY.ToString
                        sprApprovalList_Sheet1.Cells(RowNo, 20).Text = sqlReaderTPForms!ApproveON.ToString
                        ' Disapproved rows are not locked, so they can be changed again, saved
                        ' again or deleted.
                        sprApprovalList_Sheet1.Cells(RowNo, 0).Tag = 2
                    End If
                    ' RowNo starts at 0 as an Integer default and counts only the rows read.
                    RowNo = RowNo + 1
                End While
            End If
            sqlReaderTPForms.Close()

        Catch ex As Exception
            ' Any error, such as a failed query or a colour value that cannot be read, is passed
            ' to LogError, and the rows filled before it stay on the grid.
            LogError(ex.Message, "cboBranch_SelectedIndexChanged", True)
        Finally
            ' Shared command state is cleared here, and the reader is closed even after an error.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If

            Me.Cursor = Cursors.Default
            ' Finally re-enables the form even when the method returned early or failed.
            Me.Enabled = True
        End Try

    End Sub

#Region "Event handlers of the filters, buttons, menu and grid"
    ''' <summary>
    ''' The data rows the user has selected in the approval list (the active row when nothing is
    ''' selected), top to bottom.
    ''' </summary>
    Private Function SelectedRequestRows() As List(Of Integer)
        ' Each row appears once, even when selections overlap, because Contains is checked before
        ' adding.
        Dim lstRows As New List(Of Integer)
        For Each crSelected As FarPoint.Win.Spread.CellRange In sprApprovalList_Sheet1.GetSelections()
            ' A range with a negative Row is skipped. Such a range covers no single row, so it
            ' adds none.
            If crSelected.Row >= 0 Then
                ' Math.Max makes a range with a RowCount of 0 still count its start row. For
                ' example, Row 4 with a RowCount of 3 gives rows 4, 5 and 6.
                For intRow As Integer = crSelected.Row To crSelected.Row + Math.Max(1, crSelected.RowCount) - 1
                    If Not lstRows.Contains(intRow) Then lstRows.Add(intRow)
                Next
            End If
        Next
        ' The active row is used only when no selection produced any row.
        If lstRows.Count = 0 And sprApprovalList_Sheet1.ActiveRowIndex >= 0 Then lstRows.Add(sprApprovalList_Sheet1.ActiveRowIndex)
        ' Rows past the sheet's end and blank filler rows, whose column 0 is empty, are dropped.
        ' Callers therefore get only rows that hold a loaded request.
        lstRows.RemoveAll(Function(intRow) intRow >= sprApprovalList_Sheet1.RowCount OrElse Trim(sprApprovalList_Sheet1.Cells(intRow, 0).Text) = "")
        ' Sorting returns the rows top to bottom whatever order the selections were made in, and
        ' callers that use lstRows(0) take the topmost one.
        lstRows.Sort()
        Return lstRows
    End Function

    Private Sub cboDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        ' The grid is reloaded only while blnLoaded is False.
        If blnLoaded = False Then cboBranch_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStatus.SelectedIndexChanged
        If blnLoaded = False Then cboBranch_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>Puts the whole calendar month in the date range and lists its requests.</summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        If cboMonth.SelectedIndex = -1 Then Exit Sub
        ' The month text maps to 1 through 12, with JAN as 1. Text not in the list gives -1 + 1 =
        ' 0, which exits below.
        Dim intMonth As Integer = Array.IndexOf(New String() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"}, UCase(cboMonth.Text)) + 1
        ' Val reads the leading digits of strFY, so "2024-25" gives 2024. Text with no leading
        ' number gives 0, which exits.
        Dim intYear As Integer = Val(Strings.Left(strFY, 4))
        If intMonth = 0 Or intYear = 0 Then Exit Sub
        ' The list starts the year at its first item (APR or MAR); months after the year turns
        ' fall in the second year.
        If intMonth < Array.IndexOf(New String() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"}, UCase(cboMonth.Items(0).ToString)) + 1 Then intYear += 1
        mskFromdate.Text = DateSerial(intYear, intMonth, 1).ToString("dd/MM/yyyy")
        ' Day 0 of the next month is the last day of this month. FEB 2025 gives 28/02/2025, and
        ' DEC gives month 13, day 0, which is 31/12.
        mskToDate.Text = DateSerial(intYear, intMonth + 1, 0).ToString("dd/MM/yyyy")
        ' Writing both boxes has already cleared the grid through their TextChanged handlers, and
        ' this call lists the new month.
        cboBranch_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>Enter lists the requests of the dates; other keys go to GetCustomDate.</summary>
    Private Sub mskFromdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFromdate.KeyPress
        ' Character 13 is Enter. Every other key, with the box, goes to GetCustomDate.
        If Asc(e.KeyChar) = 13 Then
            cboBranch_SelectedIndexChanged(sender, e)
        Else
            GetCustomDate(mskFromdate, e.KeyChar)
        End If
    End Sub

    Private Sub mskToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskToDate.KeyPress
        If Asc(e.KeyChar) = 13 Then
            cboBranch_SelectedIndexChanged(sender, e)
        Else
            GetCustomDate(mskToDate, e.KeyChar)
        End If
    End Sub

    ''' <summary>
    ''' The listed requests belong to the old dates, so the grid is emptied until the new range is
    ''' listed; this keeps them from being approved under the new range.
    ''' </summary>
    Private Sub mskFromdate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskFromdate.TextChanged
        sprApprovalList_Sheet1.RowCount = 0
        sprApprovalList_Sheet1.RowCount = 50
    End Sub

    Private Sub mskToDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskToDate.TextChanged
        ' This also fires when the code itself writes the box, as cboMonth_SelectedIndexChanged
        ' and the equal-date widening do, before their reload.
        sprApprovalList_Sheet1.RowCount = 0
        sprApprovalList_Sheet1.RowCount = 50
    End Sub

    ''' <summary>Choosing Y or N in the Approve column records who decided and when.</summary>
    Private Sub sprApprovalList_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprApprovalList.ComboCloseUp
        ' Only the Approve column, 17, is handled. Other combo cells close without effect.
        If e.Column <> 17 Then Exit Sub
        ' Clearing the decision also clears who decided and when, so a blank row carries no stale
        ' approver.
        If Trim(sprApprovalList_Sheet1.Cells(e.Row, 17).Text) = "" Then
            sprApprovalList_Sheet1.Cells(e.Row, 19).ResetText()
            sprApprovalList_Sheet1.Cells(e.Row, 20).ResetText()
        Else
            sprApprovalList_Sheet1.Cells(e.Row, 19).Text = strLoginUserName
            sprApprovalList_Sheet1.Cells(e.Row, 20).Text = DateTime.Now.ToString
        End If
        ' The flag marks unsaved decisions, and mnuApproveRequest_Click clears it after saving.
        blnRequestChanged = True
    End Sub

    ''' <summary>A click on a request shows its remarks as the grid's tip.</summary>
    Private Sub sprApprovalList_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprApprovalList.CellClick
        ' Header clicks give a negative row and are ignored.
        If e.Row < 0 Or e.Row >= sprApprovalList_Sheet1.RowCount Then Exit Sub
        Dim strRemark As String = Trim(sprApprovalList_Sheet1.Cells(e.Row, 16).Text)
        ' For example, a request remark of "Sick" and an approval remark of "OK" give "Sick", a
        ' line break, then "Approval: OK".
        If Trim(sprApprovalList_Sheet1.Cells(e.Row, 18).Text) <> "" Then strRemark = Trim(strRemark & vbCrLf & "Approval: " & sprApprovalList_Sheet1.Cells(e.Row, 18).Text)
        RequestToolTip.SetToolTip(sprApprovalList, strRemark)
    End Sub

    Private Sub cnxtRequest_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cnxtRequest.Opening
        Dim blnRows As Boolean = SelectedRequestRows.Count > 0
        ' Writing is blocked only when the form is read-only and the user is not admin level. So
        ' blnReadOnly True with blnAdminLevel True still allows approve and delete.
        Dim blnWrite As Boolean = Not (blnReadOnly And blnAdminLevel = False)
        mnuApproveRequest.Enabled = blnRows And blnWrite
        mnuDeleteRows.Enabled = blnRows And blnWrite
        ' Messaging and leave history only read the selection, so they need rows but not write
        ' rights.
        SendMessageToolStripMenuItem.Enabled = blnRows
        mnuLeaveHistory.Enabled = blnRows
    End Sub

    ''' <summary>
    ''' Saves the decision of each selected open request; one without a decision is approved.
    ''' </summary>
    Private Sub mnuApproveRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApproveRequest.Click
        ' The same write rule that cnxtRequest_Opening uses to enable the menu item is checked
        ' again here.
        If blnReadOnly And blnAdminLevel = False Then Exit Sub
        For Each intRow As Integer In SelectedRequestRows()
            ' Locked rows were approved when loaded and are never saved again.
            If sprApprovalList_Sheet1.Rows(intRow).Locked = False Then
                ' A blank decision becomes "Y" with the user and time. A row already set to "Y" or
                ' "N" keeps its choice and is saved as it is.
                If Trim(sprApprovalList_Sheet1.Cells(intRow, 17).Text) = "" Then
                    sprApprovalList_Sheet1.Cells(intRow, 17).Text = "Y"
                    sprApprovalList_Sheet1.Cells(intRow, 19).Text = strLoginUserName
                    sprApprovalList_Sheet1.Cells(intRow, 20).Text = DateTime.Now.ToString
                End If
                ' Each row is passed to SaveApprovalList one at a time, in top-to-bottom order.
                SaveApprovalList(intRow)
            End If
        Next
        ' The flag is cleared after the loop, even if some selected rows were locked and skipped.
        blnRequestChanged = False
    End Sub

    ''' <summary>Deletes the selected requests that are not approved.</summary>
    Private Sub mnuDeleteRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteRows.Click
        If blnReadOnly And blnAdminLevel = False Then Exit Sub
        Dim lstRows As List(Of Integer) = SelectedRequestRows()
        ' Approved rows are removed before counting, so the count in the prompt matches the rows
        ' that are deleted.
        lstRows.RemoveAll(Function(intRow) sprApprovalList_Sheet1.Rows(intRow).Locked)
        If lstRows.Count = 0 Then Exit Sub
        If MsgBox("Do you want to delete the selected " & lstRows.Count.ToString & " request(s)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Try
            CheckDatabaseConnection()
            StrSql = "Delete From [Employee Request] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And ReqSrNo=@ReqSrNo"
            For Each intRow As Integer In lstRows
                ' A new command is built for each row because parameters are added to it each
                ' time. Rows deleted before a failure stay deleted.
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", Val(sprApprovalList_Sheet1.Cells(intRow, 0).Text))
                ' ReqSrNo comes from column 1's Tag, which the loader set. Together with
                ' EmployeeID and DeductorAssesseeNo, it picks one request.
                sqlCmdTPForms.Parameters.AddWithValue("@ReqSrNo", Val(sprApprovalList_Sheet1.Cells(intRow, 1).Tag))
                sqlCmdTPForms.ExecuteNonQuery()
            Next
        Catch ex As Exception
            LogError(ex.Message, "mnuDeleteRows_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
        ' The reload runs after Finally whether or not the delete failed, so the grid shows what
        ' is left in the table.
        cboBranch_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>Opens leave management on the employee of the selected request.</summary>
    Private Sub btnLeaveHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeaveHistory.Click
        Dim lstRows As List(Of Integer) = SelectedRequestRows()
        frmLeaveManagement.Show()
        frmLeaveManagement.BringToFront()
        ' Only the topmost selected row's name is written into the leave form's employee box. With
        ' no rows, the form opens unfiltered.
        If lstRows.Count > 0 Then frmLeaveManagement.cboEmployeeName.Text = sprApprovalList_Sheet1.Cells(lstRows(0), 4).Text
    End Sub

    Private Sub mnuLeaveHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLeaveHistory.Click
        btnLeaveHistory_Click(sender, e)
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Dim strHeader As String
        ' The header carries the title, the deductor name and the date range as currently typed in
        ' the two boxes.
        strHeader = "/fz""11""/c/fb1Employee Requests" & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & _
                    "/fz""11""/n/c/fb0" & _
                    "/n/fz""10""/n/c/fb1From " & mskFromdate.Text & " To " & mskToDate.Text
        PrintSpreadSheet(sprApprovalList, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ExportoExcel(sprApprovalList)
    End Sub

    Private Sub UnhideAllHiddenColumnsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnhideAllHiddenColumnsToolStripMenuItem.Click
        ' Unhiding works on screen only. Request Structure.txt keeps the old list until
        ' butOk_Click rewrites it.
        For intCol As Integer = 0 To sprApprovalList_Sheet1.ColumnCount - 1
            sprApprovalList_Sheet1.Columns(intCol).Visible = True
        Next
    End Sub

    ''' <summary>
    ''' Lists the columns from 3 on with a Hide tick each; the first three columns always stay.
    ''' </summary>
    Private Sub btnCustomize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomize.Click
        sprCustomizeMonthlyRegister_Sheet1.RowCount = 0
        ' Row i of the customise sheet stands for grid column i + 3, so column 5 is row 2.
        sprCustomizeMonthlyRegister_Sheet1.RowCount = sprApprovalList_Sheet1.ColumnCount - 3
        For intCol As Integer = 3 To sprApprovalList_Sheet1.ColumnCount - 1
            sprCustomizeMonthlyRegister_Sheet1.Cells(intCol - 3, 0).Value = Not sprApprovalList_Sheet1.Columns(intCol).Visible
            sprCustomizeMonthlyRegister_Sheet1.Cells(intCol - 3, 1).Text = sprApprovalList_Sheet1.Columns(intCol).Label
            ' The column index kept in the Tag is what butOk_Click reads back, not the row
            ' position.
            sprCustomizeMonthlyRegister_Sheet1.Cells(intCol - 3, 1).Tag = intCol
        Next
        grpCustomize.Visible = True
        grpCustomize.BringToFront()
    End Sub

    ''' <summary>
    ''' Hides the ticked columns and keeps their indexes in Request Structure.txt, which the form
    ''' reads when it opens.
    ''' </summary>
    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        Dim strHidden As String = ""
        For intRow As Integer = 0 To sprCustomizeMonthlyRegister_Sheet1.RowCount - 1
            ' Val of the Tag recovers the column index. A row without a Tag gives 0, which the
            ' guard below skips.
            Dim intCol As Integer = Val(sprCustomizeMonthlyRegister_Sheet1.Cells(intRow, 1).Tag)
            If intCol >= 3 Then
                Dim blnHide As Boolean = (sprCustomizeMonthlyRegister_Sheet1.Cells(intRow, 0).Value = True)
                sprApprovalList_Sheet1.Columns(intCol).Visible = Not blnHide
                ' The hidden columns are built into a comma list, so hiding columns 5, 7 and 12
                ' gives "5,7,12".
                If blnHide Then strHidden = IIf(strHidden = "", "", strHidden & ",") & intCol.ToString
            End If
        Next
        ' The file is overwritten, so with nothing ticked it becomes empty and no columns are
        ' hidden next time.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Request Structure.txt", strHidden, False)
        grpCustomize.Visible = False
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        grpCustomize.Visible = False
    End Sub

    Private Sub SendMessageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendMessageToolStripMenuItem.Click
        Dim lstRows As List(Of Integer) = SelectedRequestRows()
        If lstRows.Count = 0 Then Exit Sub
        txtToEmployee.Text = sprApprovalList_Sheet1.Cells(lstRows(0), 4).Text
        ' The Tag carries column 0's EmployeeID text, which btnSandMessage_Click reads as the
        ' recipient.
        txtToEmployee.Tag = sprApprovalList_Sheet1.Cells(lstRows(0), 0).Text
        txtFrom.Text = strLoginUserName
        txtMessageText.Text = ""
        grpSendMessage.Visible = True
        grpSendMessage.BringToFront()
        txtMessageText.Focus()
    End Sub

    ''' <summary>Stores the message for the employee, unread, as the approval messages are.</summary>
    Private Sub btnSandMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSandMessage.Click
        ' Blank text and a missing recipient both show the same prompt.
        If Trim(txtMessageText.Text) = "" Or Val(txtToEmployee.Tag) = 0 Then
            MsgBox("Please write the message.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            StrSql = "INSERT INTO [Employee Message Management] " _
                  & "(DeductorAssesseeNo,FromEmployeeID,MessageDate,ToEmployeeID,MessageText, ReadFlag,RespPerson) " _
                  & "VALUES (@DeductorAssesseeNo,@FromEmployeeID,@MessageDate,@ToEmployeeID,@MessageText, @ReadFlag,@RespPerson)"
            CheckDatabaseConnection()
            Dim cmdMessage As New SqlClient.SqlCommand(StrSql, cnTpForms)
            cmdMessage.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
            cmdMessage.Parameters.Add("@FromEmployeeID", SqlDbType.BigInt).Value = -1
            ' Today stores the date with no time part.
            cmdMessage.Parameters.Add("@MessageDate", SqlDbType.DateTime).Value = Today
            cmdMessage.Parameters.Add("@ToEmployeeID", SqlDbType.BigInt).Value = Val(txtToEmployee.Tag)
            cmdMessage.Parameters.Add("@MessageText", SqlDbType.NText).Value = txtMessageText.Text
            cmdMessage.Parameters.Add("@ReadFlag", SqlDbType.Bit).Value = 0
            ' RespPerson stores the sender's login name from txtFrom.
            cmdMessage.Parameters.Add("@RespPerson", SqlDbType.NVarChar).Value = txtFrom.Text
            cmdMessage.ExecuteNonQuery()
            MsgBox("Message sent.", MsgBoxStyle.Information)
            ' The panel closes only after a successful insert. On error it stays open with the
            ' text kept.
            grpSendMessage.Visible = False
        Catch ex As Exception
            LogError(ex.Message, "btnSandMessage_Click", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    Private Sub btnMessageCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMessageCancel.Click
        grpSendMessage.Visible = False
    End Sub

    ''' <summary>
    ''' This and the other hover and leave handlers below apply frmAttaindenceRegForm's button
    ''' effects only while blnApplyColorTheme is True.
    ''' </summary>
    Private Sub btnCustomize_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustomize.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnCustomize)
        End If
    End Sub

    ''' <summary>
    ''' Each leave handler undoes the hover effect on the same button, and also only while the theme
    ''' is on.
    ''' </summary>
    Private Sub btnCustomize_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustomize.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnCustomize)
        End If
    End Sub

    Private Sub btnLeaveHistory_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeaveHistory.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnLeaveHistory)
        End If
    End Sub

    Private Sub btnLeaveHistory_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeaveHistory.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnLeaveHistory)
        End If
    End Sub

    Private Sub btnMessageCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMessageCancel.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnMessageCancel)
        End If
    End Sub

    Private Sub btnMessageCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMessageCancel.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnMessageCancel)
        End If
    End Sub

    Private Sub btnSandMessage_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSandMessage.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSandMessage)
        End If
    End Sub

    Private Sub btnSandMessage_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSandMessage.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSandMessage)
        End If
    End Sub

    Private Sub butCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancel.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butCancel)
        End If
    End Sub

    Private Sub butCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancel.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butCancel)
        End If
    End Sub

    Private Sub butOk_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOk.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butOk)
        End If
    End Sub

    Private Sub butOk_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOk.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butOk)
        End If
    End Sub

#End Region
End Class
