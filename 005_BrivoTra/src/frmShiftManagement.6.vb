' When the department-and-level choice changes, the form's two rule grids are reloaded for the
' selected branch, department and level. The shift-rules grid is filled from a join of ShiftRules
' with ShiftMaster, and the hour-bifurcation grid from a join of [Shift Hour Day Bifurcation] with
' ShiftMaster. When either query returns nothing, that grid is instead seeded with the shift
' codes, IDs and colours already listed in sprShiftDetails_Sheet1, so new rules can be typed in.
' The handler shares the form-level connection, command, reader, StrSql, intDeductorAssesseeNo and
' blnRuleChanged with the rest of the class, and it clears blnRuleChanged on every exit path.
Partial Public Class frmShiftManagement
    Inherits System.Windows.Forms.Form

    Private Sub cboDepartmentLevel1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepartmentLevel1.SelectedIndexChanged
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim dsHrBreakUp As DataSet
        Dim daHrBreakUp As SqlClient.SqlDataAdapter
        Dim dtHrBreakUp As DataTable
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Setting RowCount to 0 and then to 10 discards all old cell contents, notes and
            ' colours before the new data is loaded. This happens before the empty-selection
            ' check, so clearing the combo also leaves both grids blank.
            sprShiftRules_Sheet1.RowCount = 0
            sprShiftRules_Sheet1.RowCount = 10
            sprHrBIfurcation_Sheet1.RowCount = 0
            sprHrBIfurcation_Sheet1.RowCount = 10
            chkHourlyBasisCalculation.Checked = False
            cboHoliDayPattern1.SelectedIndex = -1
            ' Exit Sub still runs the Finally block, so the cursor is restored and blnRuleChanged
            ' is cleared even when nothing is selected.
            If cboDepartmentLevel1.SelectedIndex = -1 Then Exit Sub
            j = 0
            ' These notes are attached to the cells of the first row (j is still 0), not to column
            ' headers, and that row is then overwritten with data.
            sprShiftRules_Sheet1.Cells(j, 0).Note = "Shift Code"
            sprShiftRules_Sheet1.Cells(j, 1).Note = "If time flexibility is allowed for wriiten shift for selected Department & Level then tick this option."
            sprShiftRules_Sheet1.Cells(j, 2).Note = "Min. Half day working Hr(s)."
            sprShiftRules_Sheet1.Cells(j, 3).Note = "Min. Full day working Hr(s)."
            sprShiftRules_Sheet1.Cells(j, 4).Note = "Write combine grace period for Late Come and Early Go(Write in Min.)"
            sprShiftRules_Sheet1.Cells(j, 5).Note = "Grace period for Late Come (write in Min.)"
            sprShiftRules_Sheet1.Cells(j, 6).Note = "Grace period for Early Go (Write in Min.)"
            sprShiftRules_Sheet1.Cells(j, 7).Note = "Write No. of Late Instances to be considered for Half Day Leave."
            sprShiftRules_Sheet1.Cells(j, 8).Note = "Write No. of Late Instances to be considered for Full Day Leave."
            sprShiftRules_Sheet1.Cells(j, 9).Note = "Write Total No. of Hr(s) allowed to use for personal use in a month."
            sprShiftRules_Sheet1.Cells(j, 10).Note = "Min. No. of Hr(s) allowed to Late Come / Early Go in a month."
            sprShiftRules_Sheet1.Cells(j, 11).Note = "How many no. of times the employee is allowed to Late Come / Early Go for Min. no. of Hr(s) in a month."
            Dim arrDeptLevel(2) As String
            ' The combo text is expected in the form "Department | Level". Text without a "|"
            ' makes arrDeptLevel(1) raise an index error, which lands in the Catch block and is
            ' logged.
            arrDeptLevel = Split(cboDepartmentLevel1.Text, "|")
            ' Branch, department and level are compared in upper case on both sides, so the match
            ' ignores case. The assessee number is concatenated in as a number rather than passed
            ' as a parameter.
            StrSql = "Select A.*,B.* From [ShiftRules] A,[ShiftMaster] B Where A.DeductorAssesseeNo=B.DeductorAssesseeNo And A.BranchName=B.BranchName " & _
                  " And A.ShiftID=B.ShiftID And A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(A.BranchName)=@BranchName And " & _
                  " Upper(A.Department)=@Department And Upper(A.Level)=@Level And B.ShiftID Is Not Null And B.ShiftID <> 0" & _
                " Order By B.ShiftCode"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@BranchName", UCase(cboBranch.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@Department", UCase(arrDeptLevel(0).Trim))
            sqlCmdTPForms.Parameters.AddWithValue("@Level", UCase(arrDeptLevel(1).Trim))
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                Do While sqlReaderTPForms.Read
                    If j >= sprShiftRules_Sheet1.RowCount - 1 Then sprShiftRules_Sheet1.RowCount = sprShiftRules_Sheet1.RowCount + 1
                    sprShiftRules_Sheet1.Cells(j, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ShiftCode")), "", sqlReaderTPForms.Item("ShiftCode"))
                    ' The ShiftID is kept in the first cell's Tag, so later code can identify the
                    ' shift without relying on the displayed code.
                    sprShiftRules_Sheet1.Cells(j, 0).Tag = sqlReaderTPForms.Item("ShiftID")
                    If Trim(IIf(IsDBNull(sqlReaderTPForms.Item("ShiftColor")), "", sqlReaderTPForms.Item("ShiftColor"))) <> "" Then
                        ' ShiftColor is stored as the numeric ARGB value of the colour, as text.
                        ' Blank or null values leave the default cell colour.
                        sprShiftRules_Sheet1.Cells(j, 0).BackColor = Color.FromArgb(Convert.ToInt64(sqlReaderTPForms.Item("ShiftColor")))
                    End If
                    sprShiftRules_Sheet1.Cells(j, 1).Value = IIf(IsDBNull(sqlReaderTPForms.Item("TimeFlexibility")), 0, sqlReaderTPForms.Item("TimeFlexibility"))
                    sprShiftRules_Sheet1.Cells(j, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("HalfDayWorkingHrs")), 0, sqlReaderTPForms.Item("HalfDayWorkingHrs"))
                    sprShiftRules_Sheet1.Cells(j, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("FullDayWorkingHrs")), 0, sqlReaderTPForms.Item("FullDayWorkingHrs"))
                    sprShiftRules_Sheet1.Cells(j, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("CombineGracePeriod")), 0, sqlReaderTPForms.Item("CombineGracePeriod"))
                    sprShiftRules_Sheet1.Cells(j, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("GraceTimeIN")), 0, sqlReaderTPForms.Item("GraceTimeIN"))
                    sprShiftRules_Sheet1.Cells(j, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("GraceTimeOut")), 0, sqlReaderTPForms.Item("GraceTimeOut"))
                    sprShiftRules_Sheet1.Cells(j, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("HalfDayLateMark")), 0, sqlReaderTPForms.Item("HalfDayLateMark"))
                    sprShiftRules_Sheet1.Cells(j, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("FullDayLateMark")), 0, sqlReaderTPForms.Item("FullDayLateMark"))
                    sprShiftRules_Sheet1.Cells(j, 9).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalRelaxationHrs")), 0, sqlReaderTPForms.Item("TotalRelaxationHrs"))
                    sprShiftRules_Sheet1.Cells(j, 10).Text = IIf(IsDBNull(sqlReaderTPForms.Item("LateEarlyAllowableHrs")), 0, sqlReaderTPForms.Item("LateEarlyAllowableHrs"))
                    sprShiftRules_Sheet1.Cells(j, 11).Text = IIf(IsDBNull(sqlReaderTPForms.Item("LateEarlyTimes")), 0, sqlReaderTPForms.Item("LateEarlyTimes"))
                    sprShiftRules_Sheet1.Cells(j, 12).Value = IIf(IIf(IsDBNull(sqlReaderTPForms.Item("ConsiderExtraHour")), 0, sqlReaderTPForms.Item("ConsiderExtraHour")) = 0, System.Convert.ToBoolean(0), System.Convert.ToBoolean(1))
                    ' Every row overwrites the holiday pattern, so the pattern from the last row
                    ' in ShiftCode order is the one shown.
                    cboHoliDayPattern1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("HPattern")), "", sqlReaderTPForms.Item("HPattern"))
                    ' Combined grace and separate late/early grace are shown as alternatives. For
                    ' example, a CombineGracePeriod of 15 blanks cells 5 and 6, while a value of 0
                    ' blanks cell 4 so that no "0" is displayed there.
                    If Val(sprShiftRules_Sheet1.Cells(j, 4).Text) > 0 Then
                        sprShiftRules_Sheet1.Cells(j, 5).ResetText()
                        sprShiftRules_Sheet1.Cells(j, 6).ResetText()
                    Else
                        sprShiftRules_Sheet1.Cells(j, 4).ResetText()
                    End If
                    ' The same either/or rule applies to the monthly relaxation hours (column 9)
                    ' versus the late/early allowance pair (columns 10 and 11).
                    If Val(sprShiftRules_Sheet1.Cells(j, 9).Text) > 0 Then
                        sprShiftRules_Sheet1.Cells(j, 10).ResetText()
                        sprShiftRules_Sheet1.Cells(j, 11).ResetText()
                    Else
                        sprShiftRules_Sheet1.Cells(j, 9).ResetText()
                    End If
                    j = j + 1
                Loop
            Else
                ' When no rules are saved yet, each shift-details row that has a shift ID in
                ' column 12 is copied as a blank rule row. It takes the code from column 1 and the
                ' colour from the Tag of column 11. Rows with no ID are skipped, so j counts only
                ' copied rows.
                For i = 0 To sprShiftDetails_Sheet1.NonEmptyRowCount - 1
                    If j >= sprShiftRules_Sheet1.RowCount - 1 Then sprShiftRules_Sheet1.RowCount = sprShiftRules_Sheet1.RowCount + 1
                    If Trim(sprShiftDetails_Sheet1.Cells(i, 12).Text) <> "" Then
                        sprShiftRules_Sheet1.Cells(j, 0).Text = sprShiftDetails_Sheet1.Cells(i, 1).Text
                        sprShiftRules_Sheet1.Cells(j, 0).Tag = sprShiftDetails_Sheet1.Cells(i, 12).Text
                        If Trim(sprShiftDetails_Sheet1.Cells(i, 11).Tag) <> "" Then
                            sprShiftRules_Sheet1.Cells(j, 0).BackColor = Color.FromArgb(Convert.ToInt64(sprShiftDetails_Sheet1.Cells(i, 11).Tag))
                        End If
                        j = j + 1
                    End If
                Next

                If cboHoliDayPattern1.Items.Count > 0 Then cboHoliDayPattern1.SelectedIndex = 0
            End If
            ' The reader must be closed before the data adapter below runs on the same connection.
            ' The Finally block closes it only if an exception skips this line.
            sqlReaderTPForms.Close()


            sprShiftRules_Sheet1.RowCount = j
            daHrBreakUp = New SqlClient.SqlDataAdapter
            dsHrBreakUp = New DataSet
            dtHrBreakUp = New DataTable
            i = CInt(j = 0)
            StrSql = "Select A.NoOfHR,A.NoOfDaysToConsider,A.HourlyCalculationApplicable,B.ShiftID,B.ShiftColor,B.ShiftCode From [Shift Hour Day Bifurcation] A, [ShiftMaster] B" & _
                        " Where  A.DeductorAssesseeNo=B.DeductorAssesseeNo And A.Branch=B.BranchName And " & _
                        "A.ShiftID=B.ShiftID And A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  Upper(A.Branch)=@Branch" & _
                        " And Upper(A.Department)=@Department And Upper(A.Level)=@Level And  A.ShiftID Is Not Null" & _
                        " And A.ShiftID <> 0 Order By B.ShiftCode"
            daHrBreakUp = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            daHrBreakUp.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            daHrBreakUp.SelectCommand.Parameters.AddWithValue("@Department", UCase(arrDeptLevel(0).Trim))
            daHrBreakUp.SelectCommand.Parameters.AddWithValue("@Level", UCase(arrDeptLevel(1).Trim))
            daHrBreakUp.Fill(dsHrBreakUp, "HRBircation")
            If dsHrBreakUp.Tables(0).Rows.Count > 0 Then
                ' Builds a one-column table of distinct ShiftIDs, so each shift gets one grid row
                ' however many hour rows it has in the bifurcation table.
                dtHrBreakUp = dsHrBreakUp.Tables(0).DefaultView.ToTable(True, "ShiftID")
                ' Only the first returned row decides the hourly-calculation checkbox, which was
                ' cleared at the top of the handler. A null value leaves it unchecked.
                If IIf(IsDBNull(dsHrBreakUp.Tables(0).Rows(0)("HourlyCalculationApplicable")), False, dsHrBreakUp.Tables(0).Rows(0)("HourlyCalculationApplicable")) = True Then chkHourlyBasisCalculation.Checked = True
                For i = 0 To dtHrBreakUp.Rows.Count - 1
                    If i >= sprHrBIfurcation_Sheet1.RowCount - 1 Then sprHrBIfurcation_Sheet1.RowCount = sprHrBIfurcation_Sheet1.RowCount + 1
                    ' Select filters the loaded rows in memory by the numeric ShiftID. Code and
                    ' colour are read from the first matching row.
                    sprHrBIfurcation_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dsHrBreakUp.Tables(0).Select("ShiftID=" & dtHrBreakUp.Rows(i)(0).ToString & "")(0)("ShiftCode")), "", dsHrBreakUp.Tables(0).Select("ShiftID=" & dtHrBreakUp.Rows(i)(0).ToString & "")(0)("ShiftCode"))
                    sprHrBIfurcation_Sheet1.Cells(i, 0).Tag = dtHrBreakUp.Rows(i)(0).ToString
                    Dim strShiftColor As String = IIf(IsDBNull(dsHrBreakUp.Tables(0).Select("ShiftID=" & dtHrBreakUp.Rows(i)(0).ToString & "")(0)("ShiftColor")), "", dsHrBreakUp.Tables(0).Select("ShiftID=" & dtHrBreakUp.Rows(i)(0).ToString & "")(0)("ShiftColor"))
                    If strShiftColor <> "" Then
                        sprHrBIfurcation_Sheet1.Cells(i, 0).BackColor = Color.FromArgb(Convert.ToInt64(strShiftColor))
                    End If
                    ' j is reused here as the hour count: columns 1 through 12 stand for NoOfHR 1
                    ' to 12. A cell stays blank when no row exists for that shift and hour. For
                    ' example, a row with NoOfHR = 4 and NoOfDaysToConsider = 2 puts "2" in column
                    ' 4.
                    For j = 1 To 12
                        If dsHrBreakUp.Tables(0).Select("ShiftID=" & dtHrBreakUp.Rows(i)(0).ToString & " And NoOfHR =" & j.ToString & "").Length > 0 Then
                            sprHrBIfurcation_Sheet1.Cells(i, j).Text = IIf(IsDBNull(dsHrBreakUp.Tables(0).Select("ShiftID=" & dtHrBreakUp.Rows(i)(0).ToString & " And NoOfHR=" & j.ToString & "")(0)("NoOfDaysToConsider")), 0, dsHrBreakUp.Tables(0).Select("ShiftID=" & dtHrBreakUp.Rows(i)(0).ToString & " And NoOfHR=" & j.ToString & "")(0)("NoOfDaysToConsider"))
                        End If
                    Next
                Next
                ' After the For loop, i equals dtHrBreakUp.Rows.Count. For example, three distinct
                ' shifts end the loop with i = 3, so the grid keeps exactly three rows.
                sprHrBIfurcation_Sheet1.RowCount = i
            Else
                ' j is reset because it was left at the last shift-rules row count. The fallback
                ' below mirrors the one for the rules grid, seeding rows from the shift-details
                ' grid.
                j = 0
                For i = 0 To sprShiftDetails_Sheet1.NonEmptyRowCount - 1
                    If j >= sprHrBIfurcation_Sheet1.RowCount - 1 Then sprHrBIfurcation_Sheet1.RowCount = sprHrBIfurcation_Sheet1.RowCount + 1
                    If Trim(sprShiftDetails_Sheet1.Cells(i, 12).Text) <> "" Then
                        sprHrBIfurcation_Sheet1.Cells(j, 0).Text = sprShiftDetails_Sheet1.Cells(i, 1).Text
                        sprHrBIfurcation_Sheet1.Cells(j, 0).Tag = sprShiftDetails_Sheet1.Cells(i, 12).Text
                        If Trim(sprShiftDetails_Sheet1.Cells(i, 11).Tag) <> "" Then sprHrBIfurcation_Sheet1.Cells(j, 0).BackColor = Color.FromArgb(Convert.ToInt64(sprShiftDetails_Sheet1.Cells(i, 11).Tag))
                        j = j + 1
                    End If
                Next
                sprHrBIfurcation_Sheet1.RowCount = j
            End If
        Catch ex As Exception
            ' Any failure, including a bad split, a database error or a colour that cannot be
            ' converted, is logged under this label. The grids are left as far as they had been
            ' filled.
            LogError(ex.Message, "cboDepartmentLevel_ClickEvent", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' This covers exceptions raised between ExecuteReader and the explicit Close, so the
            ' shared reader is not left open on the connection.
            If (Not sqlReaderTPForms Is Nothing) AndAlso (Not sqlReaderTPForms.IsClosed) Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
            ' Cleared after every load, so grid changes made by this handler itself do not leave
            ' the flag set.
            blnRuleChanged = False
        End Try
    End Sub

End Class
