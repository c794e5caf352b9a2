''' <summary>
''' Edits a deductor's professional-tax registration details, one grid row per state, inside the
''' main MDI window. Load fills column 0 of the state grid with distinct state names taken from
''' frmOrganisationIndex: its branch sheet, its sub-branch sheet or its single state, depending on
''' office type. It then fills columns 1 to 4 from the [Deductor PT Reg Details] rows stored for
''' intDeductorAssesseeNo. Grid edits and row deletions set blnPTDetailsChanged, which Load clears
''' when it finishes. Save acts only when that flag is set, and then replaces all stored rows for
''' the deductor with the grid's non-empty rows in one transaction.
''' </summary>
Public Class frmDeductorPTRegForm
    Dim I, J, intFoundRow, intFoundColumn As Integer
    Public adPTRegistrationDetail As New SqlClient.SqlDataAdapter
    Public PTRegistrationDetail As New DataSet
    ''' <summary>
    ''' Only user edits and row deletions made after Load finishes leave this True. When it is
    ''' False, Save closes the form without touching the database.
    ''' </summary>
    Dim blnPTDetailsChanged As Boolean

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window; set here, not in Load, where Mono loads the form again.
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmDeductorPTRegForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.WindowState = FormWindowState.Maximized

            ' With the colour theme on, the backgrounds reuse images already held by buttons on
            ' frmAttaindenceRegForm.
            If blnApplyColorTheme Then
                Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
                Me.BackgroundImageLayout = ImageLayout.Stretch

                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                Panel1.BackgroundImageLayout = ImageLayout.Stretch

                btnSavePTDetails.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnCancelPTDetails.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If

            ' The name is the first name, the optional middle name and the last name joined by
            ' spaces. The last name is appended even when blank, so a first name X with no other
            ' names becomes "X " before StanderdizeCapitalisation.
            If Not frmOrganisationIndex.txtFirstName.Text = Nothing Then
                strDeductorName = frmOrganisationIndex.txtFirstName.Text
                If Not frmOrganisationIndex.txtMiddleName.Text = Nothing Then
                    strDeductorName = strDeductorName & " " & frmOrganisationIndex.txtMiddleName.Text
                End If
                strDeductorName = strDeductorName & " " & frmOrganisationIndex.txtLastName.Text
                strDeductorName = StanderdizeCapitalisation(strDeductorName)
                ' Doubling & makes the label show a literal ampersand instead of treating it as a
                ' mnemonic prefix.
                lbldeductorname.Text = Replace(strDeductorName, "&", "&&")
            End If

            ' Index 0 takes states from column 3 of the branch sheet, index 1 from column 3 of the
            ' sub-branch sheet, and any other index uses the single state in cboState.
            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                Case 0
                    'Head Office
                    For I = 0 To frmOrganisationIndex.sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                        If Not frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(I, 3).Text = "" Then
                            ' The sheet grows by one row once J reaches its last row, so a spare
                            ' blank row stays below the filled states. For example, with RowCount
                            ' 3 and J = 2, RowCount becomes 4 before row 2 is written.
                            If J >= sprStateWisePTRegDetails_Sheet1.RowCount - 1 Then
                                sprStateWisePTRegDetails_Sheet1.RowCount = sprStateWisePTRegDetails_Sheet1.RowCount + 1
                            End If
                            ' Searching the grid for the state first skips duplicates, so branches
                            ' in states A, B, A give grid rows A and B only. A result of -1 for
                            ' both row and column means the text was not found.
                            sprStateWisePTRegDetails.Search(0, frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(I, 3).Text, False, True, False, False, True, False, False, 0, 0, intFoundRow, intFoundColumn)
                            If intFoundRow = -1 And intFoundColumn = -1 Then
                                sprStateWisePTRegDetails_Sheet1.Cells(J, 0).Text = frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(I, 3).Text
                                J = J + 1
                            End If
                        End If
                    Next
                Case 1
                    'Sub Head Office
                    For I = 0 To frmOrganisationIndex.sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                        If Not frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(I, 3).Text = "" Then
                            If J >= sprStateWisePTRegDetails_Sheet1.RowCount - 1 Then
                                sprStateWisePTRegDetails_Sheet1.RowCount = sprStateWisePTRegDetails_Sheet1.RowCount + 1
                            End If
                            sprStateWisePTRegDetails.Search(0, frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(I, 3).Text, False, True, False, False, True, False, False, 0, 0, intFoundRow, intFoundColumn)
                            If intFoundRow = -1 And intFoundColumn = -1 Then
                                sprStateWisePTRegDetails_Sheet1.Cells(J, 0).Text = frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(I, 3).Text
                                J = J + 1
                            End If
                        End If
                    Next
                Case Else
                    ' Only row 0 is filled here, and only when a state is chosen.
                    If Not frmOrganisationIndex.cboState.Text = "" Then
                        sprStateWisePTRegDetails_Sheet1.Cells(0, 0).Text = frmOrganisationIndex.cboState.Text
                    End If
            End Select

            I = 0
            ' Rows come back ordered by PTState. Column mapping is 0 state, 1 PT registration
            ' number, 2 BSTRC number, 3 enrollment certificate number and 4 registration date.
            ' Save writes the same mapping.
            StrSql = "Select * From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " Order By PTState"
            adPTRegistrationDetail = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adPTRegistrationDetail.Fill(PTRegistrationDetail, "PTDetails")
            ' When exactly one row is stored and at most one state is listed, its values go into
            ' the first grid row whatever its PTState is. Otherwise each grid row is matched to
            ' stored rows by state name, and the first match is used.
            If PTRegistrationDetail.Tables(0).Rows.Count = 1 And sprStateWisePTRegDetails_Sheet1.NonEmptyRowCount <= 1 Then
                sprStateWisePTRegDetails_Sheet1.Cells(I, 1).Text = IIf(IsDBNull(PTRegistrationDetail.Tables(0).Rows(0).Item("ProffessionalTaxRegNo")), "", PTRegistrationDetail.Tables(0).Rows(I).Item("ProffessionalTaxRegNo"))
                sprStateWisePTRegDetails_Sheet1.Cells(I, 2).Text = IIf(IsDBNull(PTRegistrationDetail.Tables(0).Rows(0).Item("BSTRCNo")), "", PTRegistrationDetail.Tables(0).Rows(I).Item("BSTRCNo"))
                sprStateWisePTRegDetails_Sheet1.Cells(I, 3).Text = IIf(IsDBNull(PTRegistrationDetail.Tables(0).Rows(0).Item("EnrollmentCertificateNo")), "", PTRegistrationDetail.Tables(0).Rows(0).Item("EnrollmentCertificateNo"))
                sprStateWisePTRegDetails_Sheet1.Cells(I, 4).Text = IIf(IsDBNull(PTRegistrationDetail.Tables(0).Rows(0).Item("RegDate")), "", PTRegistrationDetail.Tables(0).Rows(0).Item("RegDate"))
            Else
                For I = 0 To sprStateWisePTRegDetails_Sheet1.NonEmptyRowCount - 1
                    If PTRegistrationDetail.Tables(0).Select("PTState='" & sprStateWisePTRegDetails_Sheet1.Cells(I, 0).Text & "'").Length > 0 Then
                        sprStateWisePTRegDetails_Sheet1.Cells(I, 1).Text = IIf(IsDBNull(PTRegistrationDetail.Tables(0).Select("PTState='" & sprStateWisePTRegDetails_Sheet1.Cells(I, 0).Text & "'")(0).Item("ProffessionalTaxRegNo")), "", PTRegistrationDetail.Tables(0).Select("PTState='" & sprStateWisePTRegDetails_Sheet1.Cells(I, 0).Text & "'")(0).Item("ProffessionalTaxRegNo"))
                        sprStateWisePTRegDetails_Sheet1.Cells(I, 2).Text = IIf(IsDBNull(PTRegistrationDetail.Tables(0).Select("PTState='" & sprStateWisePTRegDetails_Sheet1.Cells(I, 0).Text & "'")(0).Item("BSTRCNo")), "", PTRegistrationDetail.Tables(0).Select("PTState='" & sprStateWisePTRegDetails_Sheet1.Cells(I, 0).Text & "'")(0).Item("BSTRCNo"))
                        sprStateWisePTRegDetails_Sheet1.Cells(I, 3).Text = IIf(IsDBNull(PTRegistrationDetail.Tables(0).Select("PTState='" & sprStateWisePTRegDetails_Sheet1.Cells(I, 0).Text & "'")(0).Item("EnrollmentCertificateNo")), "", PTRegistrationDetail.Tables(0).Select("PTState='" & sprStateWisePTRegDetails_Sheet1.Cells(I, 0).Text & "'")(0).Item("EnrollmentCertificateNo"))
                        sprStateWisePTRegDetails_Sheet1.Cells(I, 4).Text = IIf(IsDBNull(PTRegistrationDetail.Tables(0).Select("PTState='" & sprStateWisePTRegDetails_Sheet1.Cells(I, 0).Text & "'")(0).Item("RegDate")), "", PTRegistrationDetail.Tables(0).Select("PTState='" & sprStateWisePTRegDetails_Sheet1.Cells(I, 0).Text & "'")(0).Item("RegDate"))
                    End If
                Next
            End If

            ' Rows past the listed states are locked, so only state rows can be edited. For
            ' example, with 3 states in 5 rows, rows 3 and 4 are locked. With no states at all,
            ' row 0 stays open and every other row is locked.
            If sprStateWisePTRegDetails_Sheet1.NonEmptyRowCount = 0 Then
                For I = 1 To sprStateWisePTRegDetails_Sheet1.RowCount - 1
                    sprStateWisePTRegDetails_Sheet1.Rows(I).Locked = True
                Next
            Else
                For I = sprStateWisePTRegDetails_Sheet1.NonEmptyRowCount To sprStateWisePTRegDetails_Sheet1.RowCount - 1
                    sprStateWisePTRegDetails_Sheet1.Rows(I).Locked = True
                Next
            End If
            ' Read-only mode without admin level only marks the title here. Save is what refuses
            ' to write.
            If blnReadOnly = True And Not blnAdminLevel = True Then
                Me.Text = Me.Text & " (Read Only)"
            End If
        Catch ex As Exception
            LogError(ex.Message, "frmDeductorPTRegForm_Load", True)
        Finally
            ' These shared objects are cleared and the reader is closed whether or not loading
            ' failed. Resetting the change flag last means values filled in by Load never count as
            ' edits.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            blnPTDetailsChanged = False
        End Try
    End Sub

    Private Sub btnSavePTDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavePTDetails.Click
        Dim trans As SqlClient.SqlTransaction = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Exit Sub here leaves the form open, and the Finally block still restores the cursor.
            If blnReadOnly = True And Not blnAdminLevel = True Then
                Exit Sub
            End If
            If blnPTDetailsChanged Then
                Dim lstParameters As New List(Of SqlClient.SqlParameter)
                ' One batch first deletes every stored row for the deductor and then inserts one
                ' row per non-empty grid row. Removing a state from the grid therefore removes it
                ' from the table. With zero rows, the batch only deletes.
                StrSql = "Delete From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
                For I = 0 To sprStateWisePTRegDetails_Sheet1.NonEmptyRowCount - 1
                    ' Parameter names carry the row index to keep them unique within the batch,
                    ' for example @PTState0 and @PTState1 for two rows.
                    StrSql = StrSql & vbCrLf & "Insert Into [Deductor PT Reg Details] (DeductorAssesseeNo,BSTRCNo,EnrollmentCertificateNo,RegDate,ProffessionalTaxRegNo,PTState) Values ( " & intDeductorAssesseeNo.ToString & ",@BSTRCNo" & I & ",@EnrollmentCertificateNo" & I & ",@RegDate" & I & ",@ProffessionalTaxRegNo" & I & ",@PTState" & I & ")"
                    ' If(x, "") turns a Nothing cell text into an empty string, so every parameter
                    ' has a value.
                    lstParameters.Add(New SqlClient.SqlParameter("@BSTRCNo" & I, If(sprStateWisePTRegDetails_Sheet1.Cells(I, 2).Text, "")))
                    lstParameters.Add(New SqlClient.SqlParameter("@EnrollmentCertificateNo" & I, If(sprStateWisePTRegDetails_Sheet1.Cells(I, 3).Text, "")))
                    lstParameters.Add(New SqlClient.SqlParameter("@RegDate" & I, If(sprStateWisePTRegDetails_Sheet1.Cells(I, 4).Text, "")))
                    lstParameters.Add(New SqlClient.SqlParameter("@ProffessionalTaxRegNo" & I, If(sprStateWisePTRegDetails_Sheet1.Cells(I, 1).Text, "")))
                    lstParameters.Add(New SqlClient.SqlParameter("@PTState" & I, If(sprStateWisePTRegDetails_Sheet1.Cells(I, 0).Text, "")))
                Next
                If Not StrSql = "" Then
                    ' The batch runs in a transaction, so a failing insert also undoes the delete.
                    trans = cnTpForms.BeginTransaction()
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms, trans)
                    sqlCmdTPForms.Parameters.AddRange(lstParameters.ToArray())
                    ' A timeout of 0 lets the batch run without a time limit.
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                    trans.Commit()
                    ' Clearing trans after Commit stops the Catch block from rolling back a
                    ' transaction that already committed.
                    trans = Nothing
                End If
            End If
            ' The form closes after a successful save or when nothing changed. On an error it
            ' stays open after the error is logged.
            Me.Close()
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            LogError(ex.Message, "btnSavePTDetails_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnCancelPTDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelPTDetails.Click
        Me.Close()
    End Sub

    Private Sub btnCancelPTDetails_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelPTDetails.MouseHover
        ' The hover and leave effects come from frmAttaindenceRegForm and apply only while the
        ' colour theme is on.
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnCancelPTDetails)
        End If
    End Sub

    Private Sub btnCancelPTDetails_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelPTDetails.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnCancelPTDetails)
        End If
    End Sub

    Private Sub btnSavePTDetails_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavePTDetails.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSavePTDetails)
        End If
    End Sub

    Private Sub btnSavePTDetails_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavePTDetails.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSavePTDetails)
        End If
    End Sub

    Private Sub sprStateWisePTRegDetails_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprStateWisePTRegDetails.EditChange
        ' This flag is what lets Save write the grid back to the database.
        blnPTDetailsChanged = True
    End Sub

    Private Sub sprStateWisePTRegDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprStateWisePTRegDetails.KeyDown
        ' Errors from searching, moving the active cell or deleting a row are skipped silently, so
        ' the key press never raises.
        On Error Resume Next
        Dim intColumn, intRow As Integer
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                SearchInSpreadSheet(sprStateWisePTRegDetails, e.KeyCode)
            End If
        End If
        ' N is checked without any modifier test, so N alone or with Control both reach
        ' SearchInSpreadSheet.
        If e.KeyCode = Keys.N Then
            SearchInSpreadSheet(sprStateWisePTRegDetails, e.KeyCode)
        End If
        intRow = sprStateWisePTRegDetails_Sheet1.ActiveRowIndex
        intColumn = sprStateWisePTRegDetails_Sheet1.ActiveColumnIndex

        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves right one cell and wraps to column 0 of the next row after the last
                ' column. For example, with 5 columns, Enter in row 2, column 4 moves to row 3,
                ' column 0.
                If intColumn >= sprStateWisePTRegDetails_Sheet1.ColumnCount - 1 Then
                    sprStateWisePTRegDetails_Sheet1.SetActiveCell(intRow + 1, 0)
                Else
                    sprStateWisePTRegDetails_Sheet1.SetActiveCell(intRow, intColumn + 1)
                End If

            ' Both Delete and Escape remove the active row and mark the grid changed. The next
            ' Save therefore deletes that state's stored registration.
            Case Keys.Delete, Keys.Escape
                DeleteRowFromSpread(sprStateWisePTRegDetails, intRow)
                blnPTDetailsChanged = True
        End Select
    End Sub

    ''' <summary>
    ''' Gives the purchaser transaction grid the same Ctrl+F and N search keys, with no navigation
    ''' or row deletion.
    ''' </summary>
    Private Sub sprPurchaserTransactionDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprPurchaserTransactionDetails.KeyDown
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                SearchInSpreadSheet(sprPurchaserTransactionDetails, e.KeyCode)
            End If
        End If

        If e.KeyCode = Keys.N Then
            SearchInSpreadSheet(sprPurchaserTransactionDetails, e.KeyCode)
        End If
    End Sub
End Class
