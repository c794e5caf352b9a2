' Saves the read/write or read-only grants shown in the permission grid for the access level
' chosen in cboPermissionLevels, replacing whatever that level held before. The click handler
' first checks the user's rights, that a level is selected and that blnPermissionChanged is set.
' It then builds one SQL batch in the form-level StrSql field: a delete of every row for the
' level, followed by one insert per securable whose grid row has a box ticked. Securable ids 1 to
' 45 map to grid rows that are not contiguous, so some rows are never read. The batch runs through
' the form-level sqlCmdTPForms command on cnTpForms, and the changed flag is cleared only when
' that run succeeds.
Partial Public Class frmEnterPrizePermissionSettings
    Inherits System.Windows.Forms.Form

#Region "Save Permission Details"
    ''' <summary>
    ''' Each ticked securable becomes one row of [EnterPrize Securables Details] holding
    ''' AccessLevel, the securable id, and ReadWrite/ReadOnly flags that are always 1,0 or 0,1. An
    ''' unticked securable gets no row, so a missing row is how "no access" is stored. Because the
    ''' delete runs before the inserts, a save fully replaces the level's grants rather than merging
    ''' with them.
    ''' </summary>
    Private Sub btnSavePermissions_Click(sender As System.Object, e As System.EventArgs) Handles btnSavePermissions.Click
        Try
            ' The wait cursor is set inside Try so that every Exit Sub below still passes through
            ' Finally, which restores the default cursor.
            Cursor = Cursors.WaitCursor
            ' A read-only user who is not an administrator cannot save.
            If blnReadOnly And Not blnAdminLevel Then Exit Sub
            ' SelectedIndex -1 means no level is chosen in the combo. Both SQL parameters are
            ' bound to the combo's text, so without a selection there is no level to save against.
            If cboPermissionLevels.SelectedIndex = -1 Then Exit Sub
            ' blnPermissionChanged is cleared only after a successful save further down. A click
            ' made while it is False sends nothing to the database.
            If blnPermissionChanged = False Then Exit Sub
            ' Upper on the stored column is compared with an upper-cased parameter, so the delete
            ' ignores case. With the combo showing 'Supervisor', @AccessLevelUpper is
            ' 'SUPERVISOR', and rows stored as 'supervisor' or 'Supervisor' are both removed. The
            ' inserts below store the text exactly as shown. Each insert is appended after a
            ' CR/LF, so the delete and all inserts travel as one command text.
            StrSql = "Delete From [EnterPrize Securables Details] Where Upper(AccessLevel)=@AccessLevelUpper"
            ' i is the securable id written into each insert, and the Select Case only supplies
            ' the grid row for that id, because rows stop matching ids after 9. Each value of i
            ' from 1 to 45 has exactly one Case, so each id is checked once, in ascending order.
            For i = 1 To 45
                Select Case i
                    Case 1
                        ' Column 2 is tested first. When both column 2 and column 3 are ticked,
                        ' the securable is saved as read/write (1,0) and the read-only tick is
                        ' ignored. Column 3 is checked only when column 2 is not True, giving 0,1;
                        ' with neither ticked, no insert is added.
                        If sprLevelPermissions_Sheet1.Cells(1, 2).Value = True Then
                            ' The id is concatenated into the SQL text as a literal (1.ToString
                            ' gives '1'), while the access level always goes in through
                            ' @AccessLevel.
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 1.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(1, 3).Value Then
                            ' When neither cell is set, the securable is left out of the batch.
                            ' The delete has already removed its previous row, so unticking both
                            ' boxes revokes that securable for the level.
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 1.ToString & ",0,1)"
                        End If
                    Case 2
                        If sprLevelPermissions_Sheet1.Cells(2, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 2.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(2, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 2.ToString & ",0,1)"
                        End If
                    Case 3
                        If sprLevelPermissions_Sheet1.Cells(3, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 3.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(3, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 3.ToString & ",0,1)"
                        End If
                    Case 4
                        If sprLevelPermissions_Sheet1.Cells(4, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 4.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(4, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 4.ToString & ",0,1)"
                        End If
                    Case 5
                        If sprLevelPermissions_Sheet1.Cells(5, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 5.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(5, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 5.ToString & ",0,1)"
                        End If
                    Case 6
                        If sprLevelPermissions_Sheet1.Cells(6, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 6.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(6, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 6.ToString & ",0,1)"
                        End If
                    Case 7
                        If sprLevelPermissions_Sheet1.Cells(7, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 7.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(7, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 7.ToString & ",0,1)"
                        End If
                    Case 8
                        If sprLevelPermissions_Sheet1.Cells(8, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 8.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(8, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 8.ToString & ",0,1)"
                        End If
                    ' Ids 1 to 9 read the grid row with the same number, and row 0 is never read
                    ' by this save.
                    Case 9
                        If sprLevelPermissions_Sheet1.Cells(9, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 9.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(9, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 9.ToString & ",0,1)"
                        End If
                    ' From here on the grid row is ahead of the id: id 10 reads row 11, so row 10
                    ' is never read. The offset grows at each further skipped row; for example, id
                    ' 16 reads row 18 and id 45 reads row 59.
                    Case 10
                        If sprLevelPermissions_Sheet1.Cells(11, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 10.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(11, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 10.ToString & ",0,1)"
                        End If
                    Case 11
                        If sprLevelPermissions_Sheet1.Cells(12, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 11.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(12, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 11.ToString & ",0,1)"
                        End If
                    Case 12
                        If sprLevelPermissions_Sheet1.Cells(13, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 12.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(13, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 12.ToString & ",0,1)"
                        End If
                    Case 13
                        If sprLevelPermissions_Sheet1.Cells(14, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 13.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(14, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 13.ToString & ",0,1)"
                        End If
                    Case 14
                        If sprLevelPermissions_Sheet1.Cells(15, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 14.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(15, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 14.ToString & ",0,1)"
                        End If
                    Case 15
                        If sprLevelPermissions_Sheet1.Cells(16, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 15.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(16, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 15.ToString & ",0,1)"
                        End If
                    ' Row 17 is skipped, so ids 16 and 17 read rows 18 and 19, an offset of 2.
                    Case 16
                        If sprLevelPermissions_Sheet1.Cells(18, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 16.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(18, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 16.ToString & ",0,1)"
                        End If
                    Case 17
                        If sprLevelPermissions_Sheet1.Cells(19, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 17.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(19, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 17.ToString & ",0,1)"
                        End If
                    ' Row 20 is skipped, so ids 18 and 19 read rows 21 and 22, an offset of 3.
                    Case 18
                        If sprLevelPermissions_Sheet1.Cells(21, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 18.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(21, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 18.ToString & ",0,1)"
                        End If
                    Case 19
                        If sprLevelPermissions_Sheet1.Cells(22, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 19.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(22, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 19.ToString & ",0,1)"
                        End If
                    ' Row 23 is skipped, so ids 20 and 21 read rows 24 and 25, an offset of 4.
                    Case 20
                        If sprLevelPermissions_Sheet1.Cells(24, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 20.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(24, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 20.ToString & ",0,1)"
                        End If
                    Case 21
                        If sprLevelPermissions_Sheet1.Cells(25, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 21.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(25, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 21.ToString & ",0,1)"
                        End If
                    ' Row 26 is skipped, so ids 22 to 28 read rows 27 to 33, an offset of 5.
                    Case 22
                        If sprLevelPermissions_Sheet1.Cells(27, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 22.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(27, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 22.ToString & ",0,1)"
                        End If
                    Case 23
                        If sprLevelPermissions_Sheet1.Cells(28, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 23.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(28, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 23.ToString & ",0,1)"
                        End If
                    Case 24
                        If sprLevelPermissions_Sheet1.Cells(29, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 24.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(29, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 24.ToString & ",0,1)"
                        End If
                    Case 25
                        If sprLevelPermissions_Sheet1.Cells(30, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 25.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(30, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 25.ToString & ",0,1)"
                        End If
                    Case 26
                        If sprLevelPermissions_Sheet1.Cells(31, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 26.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(31, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 26.ToString & ",0,1)"
                        End If
                    Case 27
                        If sprLevelPermissions_Sheet1.Cells(32, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 27.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(32, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 27.ToString & ",0,1)"
                        End If
                    Case 28
                        If sprLevelPermissions_Sheet1.Cells(33, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 28.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(33, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 28.ToString & ",0,1)"
                        End If
                    ' Row 34 is skipped, so ids 29 to 32 read rows 35 to 38, an offset of 6.
                    Case 29
                        If sprLevelPermissions_Sheet1.Cells(35, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 29.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(35, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 29.ToString & ",0,1)"
                        End If
                    Case 30
                        If sprLevelPermissions_Sheet1.Cells(36, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 30.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(36, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 30.ToString & ",0,1)"
                        End If
                    Case 31
                        If sprLevelPermissions_Sheet1.Cells(37, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 31.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(37, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 31.ToString & ",0,1)"
                        End If
                    Case 32
                        If sprLevelPermissions_Sheet1.Cells(38, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 32.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(38, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 32.ToString & ",0,1)"
                        End If
                    ' Rows 39 to 41 are skipped together, so id 33 jumps to row 42, an offset of
                    ' 9.
                    Case 33
                        If sprLevelPermissions_Sheet1.Cells(42, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 33.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(42, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 33.ToString & ",0,1)"
                        End If
                    ' Row 43 is skipped, so ids 34 and 35 read rows 44 and 45, an offset of 10.
                    Case 34
                        If sprLevelPermissions_Sheet1.Cells(44, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 34.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(44, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 34.ToString & ",0,1)"
                        End If
                    Case 35
                        If sprLevelPermissions_Sheet1.Cells(45, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 35.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(45, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 35.ToString & ",0,1)"
                        End If
                    ' Rows 46 and 47 are skipped, so ids 36 to 40 read rows 48 to 52, an offset of
                    ' 12.
                    Case 36
                        If sprLevelPermissions_Sheet1.Cells(48, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 36.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(48, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 36.ToString & ",0,1)"
                        End If
                    Case 37
                        If sprLevelPermissions_Sheet1.Cells(49, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 37.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(49, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 37.ToString & ",0,1)"
                        End If
                    Case 38
                        If sprLevelPermissions_Sheet1.Cells(50, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 38.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(50, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 38.ToString & ",0,1)"
                        End If
                    Case 39
                        If sprLevelPermissions_Sheet1.Cells(51, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 39.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(51, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 39.ToString & ",0,1)"
                        End If
                    Case 40
                        If sprLevelPermissions_Sheet1.Cells(52, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 40.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(52, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 40.ToString & ",0,1)"
                        End If
                    ' Row 53 is skipped, so ids 41 and 42 read rows 54 and 55, an offset of 13.
                    Case 41
                        If sprLevelPermissions_Sheet1.Cells(54, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 41.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(54, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 41.ToString & ",0,1)"
                        End If
                    Case 42
                        If sprLevelPermissions_Sheet1.Cells(55, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details] (AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 42.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(55, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 42.ToString & ",0,1)"
                        End If
                    ' Row 56 is skipped, so ids 43 to 45 read rows 57 to 59, an offset of 14. No
                    ' grid row beyond 59 is read by this save.
                    Case 43
                        If sprLevelPermissions_Sheet1.Cells(57, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 43.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(57, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 43.ToString & ",0,1)"
                        End If
                    Case 44
                        If sprLevelPermissions_Sheet1.Cells(58, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 44.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(58, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 44.ToString & ",0,1)"
                        End If
                    ' This is the last id the loop reaches. A new securable needs both a new Case
                    ' with its grid row and a larger loop bound; an id with no matching Case falls
                    ' through the Select Case and adds no insert.
                    Case 45
                        If sprLevelPermissions_Sheet1.Cells(59, 2).Value = True Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 45.ToString & ",1,0)"
                        ElseIf sprLevelPermissions_Sheet1.Cells(59, 3).Value Then
                            StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & 45.ToString & ",0,1)"
                        End If
                End Select
            Next
            ' The command is built only after StrSql is complete. It reuses the form-level
            ' sqlCmdTPForms field and the cnTpForms connection; this handler neither opens nor
            ' closes the connection, so it must already be open for ExecuteNonQuery to run.
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' Bound to the upper-cased combo text, which the delete's Upper(AccessLevel)
            ' comparison needs for its case-insensitive match.
            sqlCmdTPForms.Parameters.AddWithValue("@AccessLevelUpper", UCase(cboPermissionLevels.Text))
            ' Bound to the combo text as shown. Every insert in the batch refers to this one
            ' parameter, so a single binding serves all 45 possible inserts.
            sqlCmdTPForms.Parameters.AddWithValue("@AccessLevel", cboPermissionLevels.Text)
            ' A timeout of 0 lets the batch (one delete plus up to 45 inserts) run with no time
            ' limit, in place of the default limit.
            sqlCmdTPForms.CommandTimeout = 0
            ' Runs the whole batch in one round trip. If no box is ticked, the text holds only the
            ' delete, which leaves the level with no grants at all.
            sqlCmdTPForms.ExecuteNonQuery()
            ' Cleared only after ExecuteNonQuery returns. If the batch throws, control jumps to
            ' Catch with the flag still set, so the user can click again to retry the same save.
            blnPermissionChanged = False
        Catch ex As Exception
            ' The error is logged under the handler's name and not rethrown, so a failed save
            ' leaves the form open with the grid exactly as edited.
            LogError(ex.Message, "btnSavePermissions_Click", True)
        Finally
            ' StrSql and sqlCmdTPForms are form-level fields, so they are reset here whether the
            ' save ran, exited early or failed.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' sqlReaderTPForms is not opened in this handler; this line closes any reader still
            ' held in that shared field.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            ' Restores the cursor set at the top of Try, including after each early Exit Sub and
            ' after a logged error.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
End Class
