' Moves shift data for one branch between two spreadsheet grids on the form and the ShiftMaster
' and ShiftRules tables. LoadShiftDetails fills the shift details grid and locks each loaded row.
' SaveShiftDetails writes only unlocked rows, giving new shifts an ID one past the branch maximum,
' then locks them. SaveShiftRules runs only while blnRuleChanged is set, and inserts or updates
' one rule per tagged grid row for the chosen department and level. All three share the form-level
' fields StrSql, sqlCmdTPForms and sqlReaderTPForms on connection cnTpForms, and each clears them
' and its own flag in Finally.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class frmShiftManagement
    Inherits System.Windows.Forms.Form

    'Shift Rules table


    Private Sub SaveShiftRules(ByVal intRow As Int32, ByVal strBranch As String)

        ' Errors are logged through LogError and not rethrown. Finally always clears
        ' blnRuleChanged, even after an error or after the user cancels at the prompt, so nothing
        ' is saved again until another edit sets the flag.
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim adShiftRule As New SqlDataAdapter
            Dim dsShiftRule As New DataSet
            If blnRuleChanged = True Then
                ' With no holiday pattern selected, answering No leaves the sub. The Exit Sub
                ' still runs Finally, which resets the cursor and the change flag.
                If cboHoliDayPattern1.SelectedIndex = -1 Then
                    If MsgBox("You have not selected the HoliDay Pattern." & vbCrLf & _
                    "If not specified then it will assume the Holiday list as Holiday Pattern." & vbCrLf & _
                    "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = vbNo Then
                        Exit Sub
                    End If
                End If
                ' The department combo text is read as "Department|Level". For example, "Sales |
                ' Grade A" splits into "Sales " and " Grade A", which are trimmed below. Text
                ' without "|" has no element 1, so the index error is caught and logged and no
                ' rule is saved.
                Dim strDeptLevel() As String = New String(2) {}
                strDeptLevel = Split(cboDepartmentLevel1.Text, "|")
                ' intRow is reused as the loop counter, so the value passed in is overwritten. A
                ' row is processed only when its column 0 Tag, which holds the ShiftID, is not
                ' blank.
                For intRow = 0 To sprShiftRules_Sheet1.NonEmptyRowCount - 1
                    If Not (Trim(sprShiftRules_Sheet1.Cells(intRow, 0).Tag) = vbNullString) Then
                        ' Branch, department and level are compared in upper case on both sides,
                        ' so the lookup ignores case. The assessee number is concatenated into the
                        ' SQL, and the other values are parameters.
                        StrSql = "Select * From ShiftRules Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                        " Upper(BranchName)=@BranchName And  Upper(Department)=@Department" & _
                        " And Upper(Level)=@Level And " & " ShiftID=@ShiftID"
                        ' The DataSet is reused for every row. Clearing it before Fill makes the
                        ' row count reflect only the current shift's match.
                        dsShiftRule.Clear()
                        adShiftRule = New SqlDataAdapter(StrSql, cnTpForms)
                        adShiftRule.SelectCommand.Parameters.Add("@BranchName", SqlDbType.NVarChar).Value = UCase(strBranch)
                        adShiftRule.SelectCommand.Parameters.Add("@Department", SqlDbType.NVarChar).Value = UCase(strDeptLevel(0).ToString.Trim)
                        adShiftRule.SelectCommand.Parameters.Add("@Level", SqlDbType.NVarChar).Value = UCase(strDeptLevel(1).Trim)
                        adShiftRule.SelectCommand.Parameters.Add("@ShiftID", SqlDbType.BigInt).Value = CType(sprShiftRules_Sheet1.Cells(intRow, 0).Tag, String).ToString
                        adShiftRule.Fill(dsShiftRule, "Rules")
                        ' If no rule exists for this assessee, branch, department, level and
                        ' shift, it is inserted; otherwise it is updated. Both commands receive
                        ' the same parameter set below.
                        If dsShiftRule.Tables(0).Rows.Count = 0 Then
                            sqlCmdTPForms = New SqlClient.SqlCommand(InsertString, cnTpForms)
                            sqlCmdTPForms.CommandTimeout = 0
                        Else
                            sqlCmdTPForms = New SqlClient.SqlCommand(UpdateString, cnTpForms)
                            sqlCmdTPForms.CommandTimeout = 0
                        End If

                        ' Unlike the lookup, the stored branch, department and level keep the case
                        ' the user typed. Only department and level are trimmed.
                        sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo.ToString
                        sqlCmdTPForms.Parameters.Add("@BranchName", SqlDbType.NVarChar).Value = strBranch

                        sqlCmdTPForms.Parameters.Add("@Department", SqlDbType.NVarChar).Value = strDeptLevel(0).Trim
                        sqlCmdTPForms.Parameters.Add("@Level", SqlDbType.NVarChar).Value = strDeptLevel(1).Trim

                        sqlCmdTPForms.Parameters.Add("@ShiftID", SqlDbType.BigInt).Value = sprShiftRules_Sheet1.Cells(intRow, 0).Tag

                        sqlCmdTPForms.Parameters.Add("@HPattern", SqlDbType.NVarChar).Value = cboHoliDayPattern1.Text
                        ' Checkbox columns 1 and 12 become bits: a False value gives 0 and
                        ' anything else gives 1.
                        sqlCmdTPForms.Parameters.Add("@TimeFlexibility", SqlDbType.Bit).Value = IIf(sprShiftRules_Sheet1.Cells(intRow, 1).Value = False, 0, 1)
                        ' Val reads the leading number of the cell text and returns 0 for blank or
                        ' non-numeric text, e.g. "7.5 hrs" gives 7.5. Column 3 feeds the half-day
                        ' hours and column 2 the full-day hours.
                        sqlCmdTPForms.Parameters.Add("@HalfDayWorkingHrs", SqlDbType.Float).Value = Val(sprShiftRules_Sheet1.Cells(intRow, 3).Text)
                        sqlCmdTPForms.Parameters.Add("@FullDayWorkingHrs", SqlDbType.Float).Value = Val(sprShiftRules_Sheet1.Cells(intRow, 2).Text)
                        sqlCmdTPForms.Parameters.Add("@CombineGracePeriod", SqlDbType.Int).Value = Val(sprShiftRules_Sheet1.Cells(intRow, 4).Text)
                        sqlCmdTPForms.Parameters.Add("@GraceTimeIN", SqlDbType.Int).Value = Val(sprShiftRules_Sheet1.Cells(intRow, 5).Text)
                        sqlCmdTPForms.Parameters.Add("@GraceTimeOut", SqlDbType.Int).Value = Val(sprShiftRules_Sheet1.Cells(intRow, 6).Text)
                        sqlCmdTPForms.Parameters.Add("@HalfDayLateMark", SqlDbType.Int).Value = Val(sprShiftRules_Sheet1.Cells(intRow, 7).Text)
                        sqlCmdTPForms.Parameters.Add("@FullDayLateMark", SqlDbType.Int).Value = Val(sprShiftRules_Sheet1.Cells(intRow, 8).Text)
                        sqlCmdTPForms.Parameters.Add("@TotalRelaxationHrs", SqlDbType.Float).Value = Val(sprShiftRules_Sheet1.Cells(intRow, 9).Text)
                        sqlCmdTPForms.Parameters.Add("@LateEarlyAllowableHrs", SqlDbType.Float).Value = Val(sprShiftRules_Sheet1.Cells(intRow, 10).Text)
                        sqlCmdTPForms.Parameters.Add("@LateEarlyTimes", SqlDbType.Int).Value = Val(sprShiftRules_Sheet1.Cells(intRow, 11).Text)
                        sqlCmdTPForms.Parameters.Add("@ConsiderExtraHour", SqlDbType.Bit).Value = IIf(sprShiftRules_Sheet1.Cells(intRow, 12).Value = False, 0, 1)

                        sqlCmdTPForms.ExecuteNonQuery()
                    End If
                Next
            End If
        Catch ex As Exception
            LogError(ex.Message, "SaveShiftRules", True)
        Finally
            ' Clears the shared command and SQL fields so a later method never reuses this
            ' command.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            blnRuleChanged = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Saves each unlocked row of the shift details grid for strBranch. The intRow argument is not
    ''' read. Validation stops at the first incomplete row, and rows before it stay saved and
    ''' locked.
    ''' </summary>
    Private Sub SaveShiftDetails(ByVal intRow As Int32, ByVal strBranch As String)

        Try
            Dim intRowCounter As Integer
            Dim intShiftId As Int64
            Me.Cursor = Cursors.WaitCursor

                    With sprShiftDetails_Sheet1
                        For intRowCounter = 0 To .NonEmptyRowCount - 1
                            ' Locked rows were loaded from the database or saved earlier, so only
                            ' new or edited rows are written.
                            If .Rows(intRowCounter).Locked = False Then
                                ' Name (0), code (1), in time (4) and out time (5) are required.
                                ' Exit Sub still runs Finally, which clears blnModifyShift.
                                If Trim(.Cells(intRowCounter, 0).Text) = vbNullString Or _
                                    Trim(.Cells(intRowCounter, 1).Text) = vbNullString Or _
                                    Trim(.Cells(intRowCounter, 4).Text) = vbNullString Or _
                                    Trim(.Cells(intRowCounter, 5).Text) = vbNullString Then
                                    MsgBox("Improper shift details in Row No." & (intRowCounter + 1).ToString & vbCrLf & _
                                    "Shift Name , Shift Code , Shift In / Out timings are important.", MsgBoxStyle.Information)
                                    Exit Sub
                                Else
                                    ' Column 12 holds the ShiftID. A blank or zero value marks a
                                    ' new shift that needs an ID.
                                    If Val(.Cells(intRowCounter, 12).Text) = 0 Then
                                        ' The new ID is the largest ShiftID for this assessee and
                                        ' branch plus one, or 1 when the branch has none (Max
                                        ' returns NULL). Because each row is written before the
                                        ' next is checked, two new rows after a maximum of 7
                                        ' receive 8 and then 9.
                                        StrSql = "Select Max(ShiftID) From [ShiftMaster]" & _
                                        " Where " & "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                        " And Upper(BranchName)=@BranchName"
                                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                                        sqlCmdTPForms.CommandTimeout = 0
                                        sqlCmdTPForms.Parameters.Add("@BranchName", SqlDbType.NVarChar).Value = UCase(strBranch)
                                        If IsDBNull(sqlCmdTPForms.ExecuteScalar) Then
                                            intShiftId = 1
                                        Else
                                            intShiftId = sqlCmdTPForms.ExecuteScalar + 1
                                        End If
                                        ' The new ID is written back to column 12 so the lookup
                                        ' and the insert below use it.
                                        .Cells(intRowCounter, 12).Text = intShiftId
                                        StrSql = Nothing
                                        sqlCmdTPForms = Nothing
                                    End If
                                    StrSql = "Select * From [ShiftMaster] Where " & _
                                    "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And Upper(BranchName)=@BranchName" & _
                                    " And ShiftID=@ShiftID"


                                    ' The adapter and DataSet are form-level. Clearing the DataSet
                                    ' before Fill makes the row count reflect only this shift.
                                    adShiftMaster = Nothing
                                    dsShiftMaster.Clear()

                                    adShiftMaster = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                                    adShiftMaster.SelectCommand.Parameters.Add("@BranchName", SqlDbType.NVarChar).Value = UCase(strBranch)
                                    adShiftMaster.SelectCommand.Parameters.Add("@ShiftID", SqlDbType.BigInt).Value = CType(.Cells(intRowCounter, 12).Text, String).ToString
                                    adShiftMaster.Fill(dsShiftMaster, "ShiftDetails")
                                    ' An existing ShiftID for this branch is updated; otherwise
                                    ' the row is inserted.
                                    If dsShiftMaster.Tables(0).Rows.Count > 0 Then
                                        sqlCmdTPForms = New SqlClient.SqlCommand(UpdateShift, cnTpForms)
                                    Else
                                        sqlCmdTPForms = New SqlClient.SqlCommand(InsertShift, cnTpForms)
                                    End If

                                    sqlCmdTPForms.CommandTimeout = 0
                                    sqlCmdTPForms.Parameters.Add("DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
                                    sqlCmdTPForms.Parameters.Add("BranchName", SqlDbType.NVarChar).Value = strBranch
                                    sqlCmdTPForms.Parameters.Add("ShiftID", SqlDbType.BigInt).Value = .Cells(intRowCounter, 12).Text
                                    ' The shift name is cut to 100 characters and the code to 50.
                                    sqlCmdTPForms.Parameters.Add("ShiftName", SqlDbType.NVarChar).Value = Strings.Left(.Cells(intRowCounter, 0).Text, 100)
                                    sqlCmdTPForms.Parameters.Add("ShiftCode", SqlDbType.NVarChar).Value = Strings.Left(.Cells(intRowCounter, 1).Text, 50)
                                    sqlCmdTPForms.Parameters.Add("WeekDayOff1", SqlDbType.NVarChar).Value = .Cells(intRowCounter, 2).Text
                                    sqlCmdTPForms.Parameters.Add("WeekDayOff2", SqlDbType.NVarChar).Value = .Cells(intRowCounter, 3).Text
                                    sqlCmdTPForms.Parameters.Add("InTime", SqlDbType.SmallDateTime).Value = .Cells(intRowCounter, 4).Value
                                    sqlCmdTPForms.Parameters.Add("OutTime", SqlDbType.SmallDateTime).Value = .Cells(intRowCounter, 5).Value
                                    sqlCmdTPForms.Parameters.Add("HalfDay", SqlDbType.NVarChar).Value = .Cells(intRowCounter, 6).Text
                                    ' Half-day and lunch times are optional, and blank cells are
                                    ' sent as DBNull.
                                    sqlCmdTPForms.Parameters.Add("HalfDayIn", SqlDbType.SmallDateTime).Value = IIf(Trim(.Cells(intRowCounter, 7).Text) = vbNullString, DBNull.Value, .Cells(intRowCounter, 7).Value)
                                    sqlCmdTPForms.Parameters.Add("HalfDayOut", SqlDbType.SmallDateTime).Value = IIf(Trim(.Cells(intRowCounter, 8).Text) = vbNullString, DBNull.Value, .Cells(intRowCounter, 8).Value)
                                    sqlCmdTPForms.Parameters.Add("LunchTimeFrom", SqlDbType.SmallDateTime).Value = IIf(Trim(.Cells(intRowCounter, 9).Text) = vbNullString, DBNull.Value, .Cells(intRowCounter, 9).Value)
                                    sqlCmdTPForms.Parameters.Add("LunchTimeTo", SqlDbType.SmallDateTime).Value = IIf(Trim(.Cells(intRowCounter, 10).Text) = vbNullString, DBNull.Value, .Cells(intRowCounter, 10).Value)
                                    ' The column 11 Tag holds the shift colour as a number;
                                    ' LoadShiftDetails turns it back into the cell's back colour.
                                    ' A missing tag is stored as an empty string.
                                    sqlCmdTPForms.Parameters.Add("ShiftColor", SqlDbType.NVarChar).Value = IIf(.Cells(intRowCounter, 11).Tag = Nothing, "", .Cells(intRowCounter, 11).Tag)
                                    sqlCmdTPForms.ExecuteNonQuery()
                                    sqlCmdTPForms = Nothing
                                    ' Locking marks the row as saved, so the next call skips it.
                                    .Rows(intRowCounter).Locked = True
                                End If
                            End If
                        Next
                    End With
        Catch ex As Exception
            LogError(ex.Message, "SaveShiftDetails", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closes the shared reader if another method left it open.
            If sqlReaderTPForms IsNot Nothing AndAlso (Not sqlReaderTPForms.IsClosed) Then
                sqlReaderTPForms.Close()
            End If
            blnModifyShift = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the shift details grid from ShiftMaster for strBranch, one grid row per stored
    ''' shift.
    ''' </summary>
    Private Sub LoadShiftDetails(ByVal strBranch As String)
        Dim intRow As Integer
        Dim lstShiftid As New ListBox
        Try
            With sprShiftDetails_Sheet1
                ' Setting RowCount to 0 and then 50 discards the previous contents and leaves 50
                ' blank rows.
                .RowCount = 0
                .RowCount = 50
                .Cells(0, 0).ResetCellType()
            End With

            ' Shifts with a null or blank code are excluded. SQL Server ignores trailing spaces
            ' when comparing, so '' is excluded as well as ' '.
            StrSql = "Select * From [ShiftMaster] Where " & "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And Upper(BranchName)=@BranchName" & _
            " And " & " ShiftCode Is Not Null ANd ShiftCode <> ' '"

            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.Parameters.Add("@BranchName", SqlDbType.NVarChar).Value = UCase(strBranch)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.HasRows = True Then
                With sprShiftDetails_Sheet1
                    intRow = 0
                    Do While sqlReaderTPForms.Read()
                        ' The grid grows so one blank row always stays at the bottom. For example,
                        ' the 50th record (intRow 49) raises RowCount from 50 to 51.
                        If intRow >= .RowCount - 1 Then
                            .RowCount = .RowCount + 1
                        End If
                        ' Nullable text columns map DBNull to an empty string.
                        .Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ShiftName")), "", sqlReaderTPForms.Item("ShiftName"))
                        .Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ShiftCode")), "", sqlReaderTPForms.Item("ShiftCode"))
                        .Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("WeekDayOff1")), "", sqlReaderTPForms.Item("WeekDayOff1"))
                        .Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("WeekDayOff2")), "", sqlReaderTPForms.Item("WeekDayOff2"))
                        .Cells(intRow, 4).Value = sqlReaderTPForms.Item("InTime")
                        .Cells(intRow, 5).Value = sqlReaderTPForms.Item("OutTime")
                        .Cells(intRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("HalfDay")), "", sqlReaderTPForms.Item("HalfDay"))
                        ' Half-day in and out times are loaded only when the HalfDay text is
                        ' present.
                        If Not (Trim(.Cells(intRow, 6).Text) = vbNullString) Then
                            .Cells(intRow, 7).Value = sqlReaderTPForms.Item("HalfDayIn")
                            .Cells(intRow, 8).Value = sqlReaderTPForms.Item("HalfDayOut")
                        End If
                        .Cells(intRow, 9).Value = sqlReaderTPForms.Item("LunchTimeFrom")
                        .Cells(intRow, 10).Value = sqlReaderTPForms.Item("LunchTimeTo")
                        .Cells(intRow, 11).Tag = IIf(IsDBNull(sqlReaderTPForms.Item("ShiftColor")), "", sqlReaderTPForms.Item("ShiftColor"))
                        ' A non-blank colour tag is parsed as a number and shown as the cell's
                        ' back colour.
                        If Not (Trim(CType(.Cells(intRow, 11).Tag, String)) = vbNullString) Then
                            .Cells(intRow, 11).BackColor = Color.FromArgb(Convert.ToInt64(.Cells(intRow, 11).Tag))
                        End If
                        ' When copying from another branch, the ShiftID stays blank and the row
                        ' stays unlocked. SaveShiftDetails then treats each copied shift as new
                        ' and gives it an ID for the current branch.
                        If blnCopyFromPreviousBranch = False Then
                            .Cells(intRow, 12).Text = sqlReaderTPForms.Item("ShiftID")
                            .Rows(intRow).Locked = True
                        End If
                        intRow = intRow + 1
                    Loop
                End With
            End If
            sqlReaderTPForms.Close()
        Catch ex As Exception
            LogError(ex.Message, "LoadShiftDetails", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing AndAlso (Not sqlReaderTPForms.IsClosed) Then
                sqlReaderTPForms.Close()
            End If
            ' The copy flag lasts for a single load, so the next load keeps IDs and locks rows
            ' again.
            blnCopyFromPreviousBranch = False
        End Try

    End Sub

End Class
