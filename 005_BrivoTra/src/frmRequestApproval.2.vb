' Records the decision on one row of the request-approval grid in SQL Server. SaveApprovalList
' reads the row's cells and branches on the request type in column 2. Types 1 and 2 add a granted
' entry to LeaveManagement and mark the Employee Request as approved; any other type inserts or
' updates an Employee Request carrying the decision. Every command runs on cnTpForms through
' StrSql and sqlCmdTPForms, which are not local to the method, are rebuilt before each statement
' and are cleared in Finally. The row is then locked, and when column 17 reads "Y" a notice built
' in StrMessage is queued in Employee Message Management; failures go to LogError rather than
' being thrown.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.data
Imports System.data.sqlclient

Partial Public Class frmRequestApproval
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the decision for grid row i. The columns, as mapped to parameters below, are: 0
    ''' employee ID; 1 request ID, with ReqSrNo in its Tag; 2 request type; 3 request date; 4
    ''' employee name; 6 leave type; 7 day count; 8 and 9 the from and to dates; 10 and 11 the in
    ''' and out times; 12 responsibility; 13 ExtraWorkDate; 14 COffLeave; 15 OptionalHoliday; 17 the
    ''' Y/N decision; 18 remark; 19 approver name.
    ''' </summary>
    Private Sub SaveApprovalList(ByVal i As Integer)
        Dim intLeaveStatus As Integer, intGiven As Integer, StrMessage As String
        ' Neither is assigned in this method, so both reach the type 1 leave insert as 0.
        Dim dblAvblLeaves As Double, dblBalance As Double
        Try
            ' The wait cursor is set before the permission check. Every exit, including Exit Sub,
            ' passes through Finally, which restores the default cursor.
            Cursor = Cursors.WaitCursor
            ' Because = binds tighter than And, this reads as blnReadOnly And (blnAdminLevel =
            ' False). Only a read-only user without admin level is turned back, and the row is
            ' then neither saved nor locked.
            If blnReadOnly And blnAdminLevel = False Then Exit Sub
            ' Closes a reader that was left open, since SqlClient refuses to run another command
            ' on a connection that still has an open reader unless multiple active result sets are
            ' enabled.
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            ' Each branch below may append a paragraph to this greeting. The text is only sent at
            ' the end, and only when column 17 is "Y".
            StrMessage = "Dear " & sprApprovalList_Sheet1.Cells(i, 4).Text

            ' A row with a blank column 0 writes nothing to the request or leave tables. It is
            ' still locked below. The request date in column 3 may be blank; a new request then
            ' takes today's.
            If Not Trim(sprApprovalList_Sheet1.Cells(i, 0).Text) = "" Then
                ' Type 1 is checked against LeaveManagement for clashes and type 2 is stored as
                ' unpaid leave. Any other value goes to the generic request path, including the 0
                ' that Val gives for a blank or non-numeric cell.
                If (Val(sprApprovalList_Sheet1.Cells(i, 2).Text) = 1) Then
                    ' For type 1, only a "Y" decision writes anything. Any other decision leaves
                    ' both tables untouched, though the row is still locked.
                    If sprApprovalList_Sheet1.Cells(i, 17).Text = "Y" Then

                        Dim varChangedDateSrNo As String = CStr(sprApprovalList_Sheet1.Cells(i, 4).Tag)

                        ' Any existing record that overlaps the requested range counts as a
                        ' clash. For example, a stored 1–10 range blocks a request for 5–7 and
                        ' one for 8–12. Both dates go out as MM/dd/yyyy to match style 101. If
                        ' DateValue cannot parse column 8 or 9, the row fails and is logged.
                        StrSql = "Select * From [LeaveManagement] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                            & " And EmployeeID=@EmployeeID" _
                            & " And  Convert(datetime,FromDate,101)<='" & Format(DateValue(sprApprovalList_Sheet1.Cells(i, 9).Text), "MM/dd/yyyy") _
                            & "' And Convert(datetime,ToDate,101)>='" & Format(DateValue(sprApprovalList_Sheet1.Cells(i, 8).Text), "MM/dd/yyyy") & "'"
                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.CommandTimeout = 0
                        ' The BigInt parameter is given the cell text, and SqlClient converts it
                        ' when the command runs. Non-numeric text therefore throws, and the row
                        ' ends in LogError.
                        sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = sprApprovalList_Sheet1.Cells(i, 0).Text.ToString

                        ' ExecuteScalar returns Nothing only when no row matches, so any
                        ' overlapping record stops the save whatever its first column holds. Exit
                        ' Sub skips the update, the insert, the row lock and the notice, but
                        ' Finally still runs.
                        If sqlCmdTPForms.ExecuteScalar() IsNot Nothing Then
                            MsgBox(sprApprovalList_Sheet1.Cells(i, 4).Text & " has already taken the leave(s) on " & sprApprovalList_Sheet1.Cells(i, 8).Text & " to " & sprApprovalList_Sheet1.Cells(i, 9).Text, MsgBoxStyle.Information)
                            Exit Sub
                        End If


                        ' With a blank leave type, no table is written and the notice carries only
                        ' the greeting.
                        If Not Trim(sprApprovalList_Sheet1.Cells(i, 6).Text) = "" Then
                            ' Case Else is the only arm, so this block always runs and the status
                            ' written is always 1.
                            Select Case 1 'Approved
                                Case Else
                                    intLeaveStatus = 1
                                    ' The request row is found by the ReqSrNo kept in column 1's
                                    ' Tag. The approval time goes in as literal text in the form
                                    ' MM/dd/yyyy HH:mm:ss tt, while the approver and remark go in
                                    ' as parameters.
                                    StrSql = "Update [Employee Request] Set ApproveStatus=" & intLeaveStatus.ToString _
                                        & ",ApproveON='" & Format(Date.Now, "MM/dd/yyyy HH:mm:ss tt") _
                                        & "',ApproveBY=@ApproveBY ," _
                                        & " ApprovalRemark=@ApprovalRemark Where ReqSrNo=" & Val(sprApprovalList_Sheet1.Cells(i, 1).Tag).ToString
                                    CheckDatabaseConnection()
                                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                    sqlCmdTPForms.CommandTimeout = 0
                                    sqlCmdTPForms.Parameters.Add("@ApproveBY", SqlDbType.NText).Value = sprApprovalList_Sheet1.Cells(i, 19).Text
                                    sqlCmdTPForms.Parameters.Add("@ApprovalRemark", SqlDbType.NText).Value = sprApprovalList_Sheet1.Cells(i, 18).Text
                                    sqlCmdTPForms.ExecuteNonQuery()

                                    ' The approved request is also recorded as a granted leave, so
                                    ' a later overlap check for this employee finds it.
                                    StrSql = "Insert Into [LeaveManagement] " _
                                & "(DeductorAssesseeNo,FY,EmployeeID,LeaveType,AvblLeaves,Balance,LeaveDays,FromDate,ToDate,ReasonOfLeave,ApprovedBy,ApprovedOn,ApplicationDate,LeaveStatus,LeaveDateRanges) " _
                                & "Values (@DeductorAssesseeNo,@FY,@EmployeeID,@LeaveType,@AvblLeaves,@Balance,@LeaveDays,@FromDate,@ToDate,@ReasonOfLeave,@ApprovedBy,@ApprovedOn,@ApplicationDate,@LeaveStatus,@LeaveDateRanges)"
                                    CheckDatabaseConnection()
                                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                    sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
                                    ' FY keeps only the first four characters of strFY, or the
                                    ' whole string if it is shorter.
                                    sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(strFY, 4)
                                    sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = sprApprovalList_Sheet1.Cells(i, 0).Text
                                    sqlCmdTPForms.Parameters.Add("@LeaveType", SqlDbType.NVarChar).Value = sprApprovalList_Sheet1.Cells(i, 6).Text
                                    sqlCmdTPForms.Parameters.Add("@AvblLeaves", SqlDbType.Float).Value = dblAvblLeaves
                                    sqlCmdTPForms.Parameters.Add("@Balance", SqlDbType.Float).Value = dblBalance
                                    ' LeaveDays keeps any fraction. A "2.5" in column 7 stores
                                    ' 2.5, while the day count passed to GateDatesInRage below
                                    ' becomes 2.
                                    sqlCmdTPForms.Parameters.Add("@LeaveDays", SqlDbType.Float).Value = Val(sprApprovalList_Sheet1.Cells(i, 7).Text)
                                    sqlCmdTPForms.Parameters.Add("@FromDate", SqlDbType.SmallDateTime).Value = sprApprovalList_Sheet1.Cells(i, 8).Value
                                    sqlCmdTPForms.Parameters.Add("@ToDate", SqlDbType.SmallDateTime).Value = sprApprovalList_Sheet1.Cells(i, 9).Value

                                    sqlCmdTPForms.Parameters.Add("@ReasonOfLeave", SqlDbType.NVarChar).Value = ""
                                    sqlCmdTPForms.Parameters.Add("@ApprovedBy", SqlDbType.NVarChar).Value = sprApprovalList_Sheet1.Cells(i, 19).Text
                                    ' ApprovedOn and ApplicationDate are stored as text: the first
                                    ' is the current time formatted by the running culture, the
                                    ' second is column 3 exactly as shown, even when blank.
                                    sqlCmdTPForms.Parameters.Add("@ApprovedOn", SqlDbType.NChar).Value = DateTime.Now.ToString
                                    sqlCmdTPForms.Parameters.Add("@ApplicationDate", SqlDbType.NChar).Value = sprApprovalList_Sheet1.Cells(i, 3).Text

                                    sqlCmdTPForms.Parameters.Add("@LeaveStatus", SqlDbType.SmallInt).Value = LeaveStatus.Granted
                                    ' GateDatesInRage gets the start date and CLng of the day
                                    ' count, which rounds halves to even: 2.5 gives 2 and 3.5
                                    ' gives 4.
                                    sqlCmdTPForms.Parameters.Add("@LeaveDateRanges", SqlDbType.NText).Value = GateDatesInRage(CDate(sprApprovalList_Sheet1.Cells(i, 8).Value), CLng(Val(sprApprovalList_Sheet1.Cells(i, 7).Text)))
                                    sqlCmdTPForms.ExecuteNonQuery()

                                    StrSql = Nothing
                                    sqlCmdTPForms = Nothing

                                    ' The dates appear day first with the short weekday name after
                                    ' a comma, unlike the month-first text sent to SQL. DateValue
                                    ' throws on text it cannot parse, and here that happens after
                                    ' both statements have already run.
                                    StrMessage = StrMessage & vbCrLf & vbCrLf & "Your Request for " & sprApprovalList_Sheet1.Cells(i, 6).Text & " from " & Format(DateValue(sprApprovalList_Sheet1.Cells(i, 8).Text), "dd/MM/yyyy ,ddd") & " to " & Format(DateValue(sprApprovalList_Sheet1.Cells(i, 9).Text), "dd/MM/yyyy ,ddd") & vbCrLf & "has been approved."
                            End Select
                        End If
                    End If
                ElseIf (Val(sprApprovalList_Sheet1.Cells(i, 2).Text) = 2) Then
                    ' As for type 1, only a "Y" decision writes anything, using the same overlap
                    ' test on columns 8 and 9.
                    If sprApprovalList_Sheet1.Cells(i, 17).Text = "Y" Then
                    StrSql = "Select * From [LeaveManagement] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                        & " And EmployeeID=@EmployeeID" _
                        & " And  Convert(datetime,FromDate,101)<='" & Format(DateValue(sprApprovalList_Sheet1.Cells(i, 9).Text), "MM/dd/yyyy") _
                        & "' And Convert(datetime,ToDate,101)>='" & Format(DateValue(sprApprovalList_Sheet1.Cells(i, 8).Text), "MM/dd/yyyy") & "'"
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = sprApprovalList_Sheet1.Cells(i, 0).Text.ToString

                    If sqlCmdTPForms.ExecuteScalar() IsNot Nothing Then
                        MsgBox(sprApprovalList_Sheet1.Cells(i, 4).Text & " has already taken the leave(s) on " & sprApprovalList_Sheet1.Cells(i, 8).Text & " to " & sprApprovalList_Sheet1.Cells(i, 9).Text, MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    ' Type 2 always records "Unpaid Leaves" with zero available and zero balance,
                    ' whatever column 6 holds. The leave row is written before the request is
                    ' marked approved.
                    StrSql = "Insert Into [LeaveManagement] " _
               & "(DeductorAssesseeNo,FY,EmployeeID,LeaveType,AvblLeaves,Balance,LeaveDays,FromDate,ToDate,ReasonOfLeave,ApprovedBy,ApprovedOn,ApplicationDate,LeaveStatus,LeaveDateRanges) " _
               & "Values (@DeductorAssesseeNo,@FY,@EmployeeID,@LeaveType,@AvblLeaves,@Balance,@LeaveDays,@FromDate,@ToDate,@ReasonOfLeave,@ApprovedBy,@ApprovedOn,@ApplicationDate,@LeaveStatus,@LeaveDateRanges)"
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
                    sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(strFY, 4)
                    sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = sprApprovalList_Sheet1.Cells(i, 0).Text
                    sqlCmdTPForms.Parameters.Add("@LeaveType", SqlDbType.NVarChar).Value = "Unpaid Leaves"
                    sqlCmdTPForms.Parameters.Add("@AvblLeaves", SqlDbType.Float).Value = 0
                    sqlCmdTPForms.Parameters.Add("@Balance", SqlDbType.Float).Value = 0
                    sqlCmdTPForms.Parameters.Add("@LeaveDays", SqlDbType.Float).Value = Val(sprApprovalList_Sheet1.Cells(i, 7).Text)
                    sqlCmdTPForms.Parameters.Add("@FromDate", SqlDbType.SmallDateTime).Value = sprApprovalList_Sheet1.Cells(i, 8).Value
                    sqlCmdTPForms.Parameters.Add("@ToDate", SqlDbType.SmallDateTime).Value = sprApprovalList_Sheet1.Cells(i, 9).Value

                    sqlCmdTPForms.Parameters.Add("@ReasonOfLeave", SqlDbType.NVarChar).Value = ""
                    sqlCmdTPForms.Parameters.Add("@ApprovedBy", SqlDbType.NVarChar).Value = sprApprovalList_Sheet1.Cells(i, 19).Text
                    sqlCmdTPForms.Parameters.Add("@ApprovedOn", SqlDbType.NChar).Value = DateTime.Now.ToString
                    sqlCmdTPForms.Parameters.Add("@ApplicationDate", SqlDbType.NChar).Value = sprApprovalList_Sheet1.Cells(i, 3).Text

                    sqlCmdTPForms.Parameters.Add("@LeaveStatus", SqlDbType.SmallInt).Value = LeaveStatus.Granted
                    sqlCmdTPForms.Parameters.Add("@LeaveDateRanges", SqlDbType.NText).Value = GateDatesInRage(CDate(sprApprovalList_Sheet1.Cells(i, 8).Value), CLng(Val(sprApprovalList_Sheet1.Cells(i, 7).Text)))
                    sqlCmdTPForms.ExecuteNonQuery()

                    StrSql = Nothing
                    sqlCmdTPForms = Nothing

                    ' Like the type 1 block, this single Case Else always runs and writes status
                    ' 1.
                    Select Case 1 'Approved 
                        Case Else
                            intLeaveStatus = 1
                            StrSql = "Update [Employee Request] Set ApproveStatus=" & intLeaveStatus.ToString _
                                & ",ApproveON='" & Format(Date.Now, "MM/dd/yyyy HH:mm:ss tt") _
                                & "',ApproveBY=@ApproveBY ," _
                                & " ApprovalRemark=@ApprovalRemark Where ReqSrNo=" & Val(sprApprovalList_Sheet1.Cells(i, 1).Tag).ToString
                            CheckDatabaseConnection()
                            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                            sqlCmdTPForms.CommandTimeout = 0
                            sqlCmdTPForms.Parameters.Add("@ApproveBY", SqlDbType.NText).Value = sprApprovalList_Sheet1.Cells(i, 19).Text
                            sqlCmdTPForms.Parameters.Add("@ApprovalRemark", SqlDbType.NText).Value = sprApprovalList_Sheet1.Cells(i, 18).Text
                            sqlCmdTPForms.ExecuteNonQuery()
                    End Select
                    End If
                    ' This line sits outside the "Y" check, so the text is appended for every type
                    ' 2 row. It still only reaches the employee when column 17 is "Y".
                    StrMessage = StrMessage & vbCrLf & vbCrLf & "Your Unpaid Leves Request from " & Format(DateValue(sprApprovalList_Sheet1.Cells(i, 8).Text), "dd/MM/yyyy ,ddd") & " to " & Format(DateValue(sprApprovalList_Sheet1.Cells(i, 9).Text), "dd/MM/yyyy ,ddd") & vbCrLf & "has been approved."
                Else
                    'Add entry in Registration Tab
                    If UCase(Strings.Left(sprApprovalList_Sheet1.Cells(i, 17).Text, 1)) = "Y" Then
                        intGiven = 1
                    ElseIf UCase(Strings.Left(sprApprovalList_Sheet1.Cells(i, 17).Text, 1)) = "N" Then
                        intGiven = 2
                    Else
                        intGiven = 0
                    End If

                    ' Looks up the request type in dsReqType by AttCodeID. If no row matches,
                    ' nothing is appended and the notice is just the greeting; a DBNull
                    ' AttCodeType gives an empty type name.
                    If dsReqType.Tables(0).Select("AttCodeID=" & Val(sprApprovalList_Sheet1.Cells(i, 2).Text).ToString).Length > 0 Then
                        StrMessage = StrMessage & vbCrLf & vbCrLf & "Your request for " &
                            IIf(IsDBNull(dsReqType.Tables(0).Select("AttCodeID=" & Val(sprApprovalList_Sheet1.Cells(i, 2).Text).ToString)(0).Item("AttCodeType")), "", dsReqType.Tables(0).Select("AttCodeID=" & Val(sprApprovalList_Sheet1.Cells(i, 2).Text).ToString)(0).Item("AttCodeType")).ToString & " has been approved."
                    End If

                    ' Val returns 0 for an empty Tag, which marks a row with no saved request yet.
                    ' Such a row is inserted already carrying the decision, while a non-zero Tag
                    ' updates the existing request by ReqSrNo.
                    If Val(sprApprovalList_Sheet1.Cells(i, 1).Tag) = 0 Then
                        StrSql = "Insert Into [Employee Request] " _
                        & "(DeductorAssesseeNo,EmployeeID,RequestID,RequestTypeID,LeaveType,NoOfDay, DateFrom,DateTo,InTime,OutTime,Remark,Responsibility,ExtraWorkDate,COffLeave,RequestDate,OptionalHoliday,ApproveStatus,ApproveON, ApproveBY,ApprovalRemark) " _
                        & "Values (@DeductorAssesseeNo,@EmployeeID,@RequestID,@RequestTypeID,@LeaveType,@NoOfDay, @DateFrom,@DateTo,@InTime,@OutTime,@Remark,@Responsibility,@ExtraWorkDate,@COffLeave,@RequestDate,@OptionalHoliday,@ApproveStatus,@ApproveON, @ApproveBY,@ApprovalRemark)"

                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
                        ' Unlike the leave paths, the IDs here go through Val. Non-numeric text is
                        ' therefore stored as 0, or as its leading digits, instead of failing.
                        sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = Val(sprApprovalList_Sheet1.Cells(i, 0).Text)
                        sqlCmdTPForms.Parameters.Add("@RequestID", SqlDbType.BigInt).Value = Val(sprApprovalList_Sheet1.Cells(i, 1).Text)
                        sqlCmdTPForms.Parameters.Add("@RequestTypeID", SqlDbType.BigInt).Value = Val(sprApprovalList_Sheet1.Cells(i, 2).Text)

                        sqlCmdTPForms.Parameters.Add("@LeaveType", SqlDbType.NVarChar).Value = sprApprovalList_Sheet1.Cells(i, 6).Text
                        sqlCmdTPForms.Parameters.Add("@NoOfDay", SqlDbType.Int).Value = Val(sprApprovalList_Sheet1.Cells(i, 7).Text)

                        ' Blank date and time cells become DBNull. Filled cells pass the cell's
                        ' Value rather than its display text.
                        If Not Trim(sprApprovalList_Sheet1.Cells(i, 8).Text) = "" Then
                            sqlCmdTPForms.Parameters.Add("@DateFrom", SqlDbType.SmallDateTime).Value = sprApprovalList_Sheet1.Cells(i, 8).Value
                        Else
                            sqlCmdTPForms.Parameters.Add("@DateFrom", SqlDbType.SmallDateTime).Value = DBNull.Value
                        End If
                        If Not Trim(sprApprovalList_Sheet1.Cells(i, 9).Text) = "" Then
                            sqlCmdTPForms.Parameters.Add("@DateTo", SqlDbType.SmallDateTime).Value = sprApprovalList_Sheet1.Cells(i, 9).Value
                        Else
                            sqlCmdTPForms.Parameters.Add("@DateTo", SqlDbType.SmallDateTime).Value = DBNull.Value
                        End If
                        If Not Trim(sprApprovalList_Sheet1.Cells(i, 10).Text) = "" Then
                            sqlCmdTPForms.Parameters.Add("@InTime", SqlDbType.SmallDateTime).Value = sprApprovalList_Sheet1.Cells(i, 10).Value
                        Else
                            sqlCmdTPForms.Parameters.Add("@InTime", SqlDbType.SmallDateTime).Value = DBNull.Value
                        End If
                        If Not Trim(sprApprovalList_Sheet1.Cells(i, 11).Text) = "" Then
                            sqlCmdTPForms.Parameters.Add("@OutTime", SqlDbType.SmallDateTime).Value = sprApprovalList_Sheet1.Cells(i, 11).Value
                        Else
                            sqlCmdTPForms.Parameters.Add("@OutTime", SqlDbType.SmallDateTime).Value = DBNull.Value
                        End If

                        sqlCmdTPForms.Parameters.Add("@Remark", SqlDbType.NText).Value = sprApprovalList_Sheet1.Cells(i, 18).Text
                        sqlCmdTPForms.Parameters.Add("@Responsibility", SqlDbType.NText).Value = sprApprovalList_Sheet1.Cells(i, 12).Text

                        If Trim(sprApprovalList_Sheet1.Cells(i, 13).Text) = "" Then
                            sqlCmdTPForms.Parameters.Add("@ExtraWorkDate", SqlDbType.SmallDateTime).Value = DBNull.Value
                        Else
                            ' ExtraWorkDate passes the display text and COffLeave passes a
                            ' MM/dd/yyyy string. SqlClient converts both to SmallDateTime when the
                            ' command runs, and text it cannot parse throws into LogError.
                            sqlCmdTPForms.Parameters.Add("@ExtraWorkDate", SqlDbType.SmallDateTime).Value = sprApprovalList_Sheet1.Cells(i, 13).Text
                        End If

                        If Trim(sprApprovalList_Sheet1.Cells(i, 14).Text) = "" Then
                            sqlCmdTPForms.Parameters.Add("@COffLeave", SqlDbType.SmallDateTime).Value = DBNull.Value
                        Else
                            sqlCmdTPForms.Parameters.Add("@COffLeave", SqlDbType.SmallDateTime).Value = Format(CDate(sprApprovalList_Sheet1.Cells(i, 14).Text), "MM/dd/yyyy")
                        End If

                        If Trim(sprApprovalList_Sheet1.Cells(i, 3).Text) = "" Then
                            ' Today is sent as day-first dd/MM/yyyy text, unlike the month-first
                            ' strings used elsewhere, and is converted to SmallDateTime when the
                            ' command runs.
                            sqlCmdTPForms.Parameters.Add("@RequestDate", SqlDbType.SmallDateTime).Value = Format(Today, "dd/MM/yyyy")
                        Else
                            sqlCmdTPForms.Parameters.Add("@RequestDate", SqlDbType.SmallDateTime).Value = sprApprovalList_Sheet1.Cells(i, 3).Value
                        End If

                        sqlCmdTPForms.Parameters.Add("@OptionalHoliday", SqlDbType.NText).Value = sprApprovalList_Sheet1.Cells(i, 15).Text

                        sqlCmdTPForms.Parameters.Add("@ApproveStatus", SqlDbType.Int).Value = intGiven
                        ' The insert stores ApproveON as a DateTime parameter, while the update
                        ' below writes it as formatted text inside the SQL.
                        sqlCmdTPForms.Parameters.Add("@ApproveON", SqlDbType.SmallDateTime).Value = Date.Now
                        sqlCmdTPForms.Parameters.Add("@ApproveBY", SqlDbType.NText).Value = sprApprovalList_Sheet1.Cells(i, 19).Text
                        sqlCmdTPForms.Parameters.Add("@ApprovalRemark", SqlDbType.NText).Value = sprApprovalList_Sheet1.Cells(i, 18).Text
                        ' ExecuteScalar on a plain INSERT returns Nothing, and the result is not
                        ' used. The row is written all the same.
                        sqlCmdTPForms.ExecuteScalar()

                    Else
                        ' Writes intGiven, so "N" stores 2 and a blank or unknown decision stores
                        ' 0.
                        StrSql = "Update [Employee Request] Set ApproveStatus=" & intGiven.ToString _
                        & ",ApproveON='" & Format(Date.Now, "MM/dd/yyyy HH:mm:ss tt") _
                        & "',ApproveBY=@ApproveBY ," _
                        & " ApprovalRemark=@ApprovalRemark Where ReqSrNo=" & Val(sprApprovalList_Sheet1.Cells(i, 1).Tag).ToString
                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.Parameters.Add("@ApproveBY", SqlDbType.NText).Value = sprApprovalList_Sheet1.Cells(i, 19).Text
                        sqlCmdTPForms.Parameters.Add("@ApprovalRemark", SqlDbType.NText).Value = sprApprovalList_Sheet1.Cells(i, 18).Text
                        sqlCmdTPForms.ExecuteNonQuery()
                    End If
                End If
            End If
            ' Reached after a completed save, and also after a type 1 or 2 row whose decision is
            ' not "Y", so the row can no longer be edited. An early Exit Sub or an exception
            ' leaves it unlocked.
            sprApprovalList_Sheet1.Rows(i).Locked = True

            ' Checks the whole text for "Y", not the upper-cased first letter used above. So "yes"
            ' stores status 1 for a generic request but sends no notice.
            If sprApprovalList_Sheet1.Cells(i, 17).Text = "Y" Then
                Dim cmdMessage As New SqlClient.SqlCommand
                StrSql = "INSERT INTO [Employee Message Management] " _
                      & "(DeductorAssesseeNo,FromEmployeeID,MessageDate,ToEmployeeID,MessageText, ReadFlag,RespPerson) " _
                & "VALUES (@DeductorAssesseeNo,@FromEmployeeID,@MessageDate,@ToEmployeeID,@MessageText, @ReadFlag,@RespPerson)"

                CheckDatabaseConnection()
                cmdMessage = New SqlClient.SqlCommand(StrSql, cnTpForms)
                cmdMessage.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
                ' The sender is the constant -1 rather than an employee ID. The notice is dated
                ' today with no time, and ReadFlag starts at 0.
                cmdMessage.Parameters.Add("@FromEmployeeID", SqlDbType.BigInt).Value = -1
                cmdMessage.Parameters.Add("@MessageDate", SqlDbType.DateTime).Value = Today
                ' ToEmployeeID takes column 0's text, which is converted to BigInt when the
                ' command runs.
                cmdMessage.Parameters.Add("@ToEmployeeID", SqlDbType.BigInt).Value = sprApprovalList_Sheet1.Cells(i, 0).Text
                cmdMessage.Parameters.Add("@MessageText", SqlDbType.NText).Value = StrMessage
                cmdMessage.Parameters.Add("@ReadFlag", SqlDbType.Bit).Value = 0
                cmdMessage.Parameters.Add("@RespPerson", SqlDbType.NVarChar).Value = sprApprovalList_Sheet1.Cells(i, 19).Text
                cmdMessage.ExecuteNonQuery()
            End If
        Catch Exc As Exception
            ' Any failure in the steps above lands here. Statements that already ran are not
            ' undone, since no transaction wraps them.
            LogError(Exc.Message, "SaveApprovalList", True)
        Finally
            ' StrSql and sqlCmdTPForms are not local to this method, so they are cleared here
            ' whichever way it exits.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SendAck()


    End Sub
End Class
