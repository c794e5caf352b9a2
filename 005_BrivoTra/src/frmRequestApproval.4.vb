Imports System.Data.SqlClient

Partial Public Class frmRequestApproval
    Inherits System.Windows.Forms.Form

    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        Dim RowNo As Integer
        Try

            Me.Cursor = Cursors.WaitCursor
            ' Resetting to zero first drops the previous rows, including locked approved ones,
            ' before 50 blank rows are given.
            sprApprovalList_Sheet1.RowCount = 0
            sprApprovalList_Sheet1.RowCount = 50 'LimitForRows
            ' Leaving here still runs Finally, so the cursor is restored and the grid stays empty.
            If cboBranch.SelectedIndex = -1 Then Exit Sub
            If IsDate(mskFromdate.Text) = False Or IsDate(mskToDate.Text) = False Then Exit Sub
            Dim strColor As String
            Dim fromdate As Date
            If mskFromdate.Text = mskToDate.Text Then
                fromdate = CType(mskFromdate.Text, Date)
                ' Equal from and to dates are widened by one day, e.g. 05/03/2024 to 05/03/2024
                ' becomes 05/03/2024 to 06/03/2024. The <= bound then reaches past midnight of the
                ' chosen day, and the new end date is written back into the box.
                mskToDate.Text = DateAdd(DateInterval.Day, Convert.ToDouble(1), DateValue(Format(fromdate, "dd/MM/yyyy HH:mm:ss")))
            End If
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
                        StrSql = StrSql & " And A.Branch In (Select Branchpermitted From [UserBranchPermission]" _
                        & " Where Upper(UserName)=@UserName" _
                        & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    Else
                        StrSql = StrSql
                    End If
                Case Else
                    StrSql = StrSql & " And A.Branch=@Branch"
            End Select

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
            sqlCmdTPForms.CommandTimeout = 0
            ' All three parameters are always added. The statement only uses those that its
            ' clauses put into the text.
            sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
            sqlCmdTPForms.Parameters.AddWithValue("@Branch", cboBranch.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Department", cboDepartment.Text)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                While (sqlReaderTPForms.Read())
                    ' The grid grows one row at a time so there is always a spare row past the
                    ' last request.
                    If RowNo >= sprApprovalList_Sheet1.RowCount - 1 Then
                        sprApprovalList_Sheet1.RowCount = sprApprovalList_Sheet1.RowCount + 1
                    End If

                    ' This keeps the window painting while a long result loads.
                    Application.DoEvents()
                    sprApprovalList_Sheet1.Cells(RowNo, 0).Text = sqlReaderTPForms!EmployeeID
                    sprApprovalList_Sheet1.Cells(RowNo, 1).Text = sqlReaderTPForms!RequestTypeID
                    ' The Tag keeps ReqSrNo so a row can be traced back to its request.
                    sprApprovalList_Sheet1.Cells(RowNo, 1).Tag = sqlReaderTPForms!ReqSrNo
                    sprApprovalList_Sheet1.Cells(RowNo, 2).Text = sqlReaderTPForms!RequestTypeID
                    sprApprovalList_Sheet1.Cells(RowNo, 3).Text = sqlReaderTPForms!RequestDate.ToString
                    strName = sqlReaderTPForms!FirstName.ToString
                    strName = strName & Space(1) & sqlReaderTPForms!MiddleName.ToString
                    strName = strName & Space(1) & sqlReaderTPForms!LastName.ToString
                    sprApprovalList_Sheet1.Cells(RowNo, 4).Text = Trim(strName)
                    sprApprovalList_Sheet1.Cells(RowNo, 4).Tag = sqlReaderTPForms!Class.ToString

                    ' Val turns non-numeric text into 0. A type with no AttCodeID match leaves
                    ' column 5 blank and uncoloured.
                    If dsReqType.Tables(0).Select("AttCodeID=" & Val(sprApprovalList_Sheet1.Cells(RowNo, 2).Text).ToString & "").Length > 0 Then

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
                    sprApprovalList_Sheet1.Cells(RowNo, 8).Value = IIf(IsDBNull(sqlReaderTPForms!DateFrom), "", sqlReaderTPForms!DateFrom)
                    sprApprovalList_Sheet1.Cells(RowNo, 9).Value = IIf(IsDBNull(sqlReaderTPForms!DateTo), "", sqlReaderTPForms!DateTo)
                    ' Times are shown only when in and out differ, so a request with equal or
                    ' both-null times leaves columns 10 and 11 empty.
                    If IIf(IsDBNull(sqlReaderTPForms!InTime), "", sqlReaderTPForms!InTime).ToString <> IIf(IsDBNull(sqlReaderTPForms!OutTime), "", sqlReaderTPForms!OutTime).ToString Then
                        sprApprovalList_Sheet1.Cells(RowNo, 10).Value = IIf(IsDBNull(sqlReaderTPForms!InTime), "", sqlReaderTPForms!InTime)
                        sprApprovalList_Sheet1.Cells(RowNo, 11).Value = IIf(IsDBNull(sqlReaderTPForms!OutTime), "", sqlReaderTPForms!OutTime)

                    End If
                    sprApprovalList_Sheet1.Cells(RowNo, 12).Text = sqlReaderTPForms!Responsibility.ToString

                    sprApprovalList_Sheet1.Cells(RowNo, 13).Value = IIf(IsDBNull(sqlReaderTPForms!ExtraWorkDate), "", sqlReaderTPForms!ExtraWorkDate)
                    sprApprovalList_Sheet1.Cells(RowNo, 14).Value = IIf(IsDBNull(sqlReaderTPForms!COffLeave), "", sqlReaderTPForms!COffLeave)
                    sprApprovalList_Sheet1.Cells(RowNo, 15).Text = IIf(IsDBNull(sqlReaderTPForms!OptionalHoliday), "", sqlReaderTPForms!OptionalHoliday)
                    sprApprovalList_Sheet1.Cells(RowNo, 16).Text = sqlReaderTPForms!Remark.ToString
                    ' A null status means pending and 1 means approved. Any other non-null value
                    ' is shown as disapproved. Column 0's Tag carries "", 1 or 2 for this state.
                    If IsDBNull(sqlReaderTPForms!ApproveStatus) Then
                        sprApprovalList_Sheet1.Cells(RowNo, 17).Text = "" 'Pending
                        sprApprovalList_Sheet1.Cells(RowNo, 0).Tag = "" 'Pending
                    ElseIf (sqlReaderTPForms!ApproveStatus = 1) Then
                        'Approved
                        sprApprovalList_Sheet1.Cells(RowNo, 17).Text = "Y"
                        sprApprovalList_Sheet1.Cells(RowNo, 18).Text = sqlReaderTPForms!ApprovalRemark.ToString
                        sprApprovalList_Sheet1.Cells(RowNo, 19).Text = sqlReaderTPForms!ApproveBY.ToString
                        sprApprovalList_Sheet1.Cells(RowNo, 20).Text = sqlReaderTPForms!ApproveON.ToString
                        sprApprovalList_Sheet1.Cells(RowNo, 0).Tag = 1
                        sprApprovalList_Sheet1.Rows(RowNo).Locked = True


                    Else
                        'Disapproved
                        sprApprovalList_Sheet1.Cells(RowNo, 17).Text = "N"
                        sprApprovalList_Sheet1.Cells(RowNo, 18).Text = sqlReaderTPForms!ApprovalRemark.ToString
                        sprApprovalList_Sheet1.Cells(RowNo, 19).Text = sqlReaderTPForms!ApproveBY.ToString
                        sprApprovalList_Sheet1.Cells(RowNo, 20).Text = sqlReaderTPForms!ApproveON.ToString
                        sprApprovalList_Sheet1.Cells(RowNo, 0).Tag = 2
                    End If
                    RowNo = RowNo + 1
                End While
            End If
            sqlReaderTPForms.Close()

        Catch ex As Exception
            LogError(ex.Message, "cboBranch_SelectedIndexChanged", True)
        Finally
            ' Shared command state is cleared here, and the reader is closed even after an error.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If

            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
