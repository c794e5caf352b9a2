' Drives the filter, section and add-new controls of the deductee or purchaser index form.
' Choosing a filter category refills the second filter combo from the matching master-data combo.
' Selecting its first entry then raises that combo's change event, which reloads the list through
' LoadAssesseeList unless the shared blnOrganisationinfoLoading flag is set. Choosing a section
' refills one of two grids from the first table of dsTransactionDetails, and
' frmOrganisationIndex.blnDeducteeStatus decides which grid and which columns. The add-new button
' checks the user's rights in TPFormMain, clears the entry fields, and switches the form into
' new-record mode through shared TPFormMain flags and a blinking timer.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class frmDeducteeIndex
    Inherits System.Windows.Forms.Form

    '***********************************************************************************
    ' This forms is used for filtering and sorting the info
    '***********************************************************************************

    Private Sub cboFlterCondition_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFlterCondition.SelectedIndexChanged
        'This is used for filtering
        Dim intLoopCounter As Integer
        ' Any runtime error jumps to the handler, which logs it and resumes at ExitLine, so the
        ' wait cursor is reset on failure as well as on success.
        On Error GoTo ErrorHandler
        ' An index of -1 means nothing is selected, so the second combo is left as it is; this
        ' exit happens before the cursor is changed.
        If cboFlterCondition.SelectedIndex = -1 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Clearing first keeps values of a previously chosen category from mixing in, and "(ALL)"
        ' is re-added so it sits at index 0 ahead of the copied values.
        cboFliterOn.Items.Clear()
        cboFliterOn.Items.Add("(ALL)")
        ' Each condition index maps to one source combo; an index above 4 copies nothing and
        ' leaves only "(ALL)" in the list.
        Select Case cboFlterCondition.SelectedIndex
            Case 0 'Branch Location
                For intLoopCounter = 0 To cboBranch.Items.Count - 1 Step 1
                    ' Only the first field of each source item is copied, not the item itself; a
                    ' branch combo with 3 items gives a filter list of 4 entries, "(ALL)" plus
                    ' three values.
                    cboFliterOn.Items.Add(cboBranch.Items(intLoopCounter).Item(0))
                Next
            Case 1 'Deductee Group
                For intLoopCounter = 0 To cboDeducteeGroup.Items.Count - 1 Step 1
                    cboFliterOn.Items.Add(cboDeducteeGroup.Items(intLoopCounter).Item(0))
                Next
            Case 2 'Deductee Type 
                ' This category is filled from the items of cboDeducteeWard.
                For intLoopCounter = 0 To cboDeducteeWard.Items.Count - 1 Step 1
                    cboFliterOn.Items.Add(cboDeducteeWard.Items(intLoopCounter).Item(0))
                Next
            Case 3 'Deductee State
                For intLoopCounter = 0 To cboDeducteeState.Items.Count - 1 Step 1
                    cboFliterOn.Items.Add(cboDeducteeState.Items(intLoopCounter).Item(0))
                Next
            Case 4 'Residential Status
                For intLoopCounter = 0 To cboDeducteeResidentialStatus.Items.Count - 1 Step 1
                    cboFliterOn.Items.Add(cboDeducteeResidentialStatus.Items(intLoopCounter).Item(0))
                Next
        End Select
        ' Selecting "(ALL)" raises cboFliterOn_SelectedIndexChanged, so each category change ends
        ' with a list reload with "(ALL)" selected, unless the loading flag suppresses it.
        cboFliterOn.SelectedIndex = 0
ExitLine:
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Errors.LogError(Err.Description, "cboFlterCondition_SelectedIndexChanged", True)
        Resume ExitLine
    End Sub

    Private Sub cboFliterOn_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFliterOn.SelectedIndexChanged
        ' The reload is skipped while nothing is selected and while blnOrganisationinfoLoading is
        ' True, so filling the combos during loading does not reload the list each time; Or
        ' evaluates both sides, which is harmless here.
        If cboFliterOn.SelectedIndex = -1 Or blnOrganisationinfoLoading = True Then Exit Sub
        LoadAssesseeList()
    End Sub

    Private Sub cboDeducteeSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDeducteeSection.SelectedIndexChanged
        Dim intLoopCounter As Integer

        If cboDeducteeSection.SelectedIndex = -1 Then Exit Sub
        ' Deductee mode writes eight columns into sprDeducteeTDSDetails; purchaser mode writes
        ' nine columns with different field names into sprPurchaserTransactionDetails.
        If frmOrganisationIndex.blnDeducteeStatus = True Then
            ' The loops below only overwrite as many rows as they write, so the filled extent is
            ' cleared first; with 10 rows shown and 4 written now, rows 4 to 9 would otherwise
            ' keep old values.
            sprDeducteeTDSDetails_Sheet1.ClearRange(0, 0, sprDeducteeTDSDetails_Sheet1.NonEmptyRowCount, sprDeducteeTDSDetails_Sheet1.NonEmptyColumnCount, True)
            Select Case cboDeducteeSection.SelectedIndex
                ' The first section entry shows every row of the transaction table.
                Case 0
                    For intLoopCounter = 0 To dsTransactionDetails.Tables(0).Rows.Count - 1 Step 1
                        ' The sheet grows one row at a time so a spare row stays after the last
                        ' written one; with RowCount 3, writing row 2 raises it to 4.
                        If intLoopCounter >= sprDeducteeTDSDetails_Sheet1.RowCount - 1 Then sprDeducteeTDSDetails_Sheet1.RowCount = sprDeducteeTDSDetails_Sheet1.RowCount + 1
                        ' IIf evaluates both branches, so the field is read twice. A null date or
                        ' rate becomes an empty cell, while a null amount becomes "0", and CStr
                        ' formats the value using the current culture.
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 0).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("PaymentDate")), "", dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("PaymentDate")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 1).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmtPaidCredited")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmtPaidCredited")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 2).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TDSRate")), "", dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TDSRate")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 3).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalTDS")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalTDS")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 4).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Tax")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Tax")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 5).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Surcharge")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Surcharge")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 6).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("EC")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("EC")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 7).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmtAfterTDS")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmtAfterTDS")))
                    Next intLoopCounter
                Case Else
                    ' The upper bound is the number of rows whose NatureOfPayment equals the
                    ' selected section text; the cells are then read from the table's rows by
                    ' position.
                    For intLoopCounter = 0 To dsTransactionDetails.Tables(0).Select("NatureOfPayment='" & cboDeducteeSection.Text & "'").Length - 1 Step 1
                        If intLoopCounter >= sprDeducteeTDSDetails_Sheet1.RowCount - 1 Then sprDeducteeTDSDetails_Sheet1.RowCount = sprDeducteeTDSDetails_Sheet1.RowCount + 1
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 0).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("PaymentDate")), "", dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("PaymentDate")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 1).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmtPaidCredited")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmtPaidCredited")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 2).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TDSRate")), "", dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TDSRate")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 3).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalTDS")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalTDS")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 4).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Tax")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Tax")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 5).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Surcharge")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Surcharge")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 6).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("EC")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("EC")))
                        sprDeducteeTDSDetails_Sheet1.Cells.Item(intLoopCounter, 7).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmtAfterTDS")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmtAfterTDS")))
                    Next intLoopCounter
            End Select
        Else
            ' The purchaser grid is cleared over its filled extent for the same reason as the
            ' deductee grid.
            sprPurchaserTransactionDetails_Sheet1.ClearRange(0, 0, sprPurchaserTransactionDetails_Sheet1.NonEmptyRowCount, sprPurchaserTransactionDetails_Sheet1.NonEmptyColumnCount, True)
            Select Case cboDeducteeSection.SelectedIndex
                ' Runs for the first section entry and shows every row of the transaction table.
                Case -1, 0
                    For intLoopCounter = 0 To dsTransactionDetails.Tables(0).Rows.Count - 1 Step 1
                        ' Same one-row-at-a-time growth as the deductee grid, keeping a spare row
                        ' after the last written one.
                        If intLoopCounter >= sprPurchaserTransactionDetails_Sheet1.RowCount - 1 Then sprPurchaserTransactionDetails_Sheet1.RowCount = sprPurchaserTransactionDetails_Sheet1.RowCount + 1
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 0).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("PaymentDate")), "", dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("PaymentDate")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 1).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalValueOfPurchase")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalValueOfPurchase")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 2).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmountPaid")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmountPaid")))
                        ' As in the deductee grid, a null rate becomes an empty cell while null
                        ' amounts become "0"; TotalTDS is column 7 here and AmountAfterTDS column
                        ' 8.
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 3).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Rate")), "", dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Rate")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 4).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("IncomeTax")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("IncomeTax")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 5).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Surcharge")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Surcharge")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 6).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("EC")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("EC")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 7).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalTDS")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalTDS")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 8).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmountAfterTDS")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmountAfterTDS")))
                    Next intLoopCounter
                Case Else
                    ' Purchaser mode matches on the Section column instead of NatureOfPayment, and
                    ' it counts matches in the same way before reading rows by position.
                    For intLoopCounter = 0 To dsTransactionDetails.Tables(0).Select("Section='" & cboDeducteeSection.Text & "'").Length - 1 Step 1
                        If intLoopCounter >= sprPurchaserTransactionDetails_Sheet1.RowCount - 1 Then sprPurchaserTransactionDetails_Sheet1.RowCount = sprPurchaserTransactionDetails_Sheet1.RowCount + 1
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 0).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("PaymentDate")), "", dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("PaymentDate")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 1).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalValueOfPurchase")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalValueOfPurchase")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 2).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmountPaid")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmountPaid")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 3).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Rate")), "", dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Rate")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 4).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("IncomeTax")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("IncomeTax")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 5).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Surcharge")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("Surcharge")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 6).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("EC")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("EC")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 7).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalTDS")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("TotalTDS")))
                        sprPurchaserTransactionDetails_Sheet1.Cells.Item(intLoopCounter, 8).Text = CStr(VB.IIf(IsDBNull(dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmountAfterTDS")), 0, dsTransactionDetails.Tables(0).Rows.Item(intLoopCounter)("AmountAfterTDS")))
                    Next intLoopCounter
            End Select
        End If

    End Sub

    Private Sub cmdAddnew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddnew.Click

        'To add a new deductee 
        On Error GoTo ErrorHandler
        ' The wait cursor is set before the rights check, so each early exit below must reset it
        ' itself.
        Me.Cursor = Cursors.WaitCursor
        If frmOrganisationIndex.blnDeducteeStatus = True Then
            ' Editing is allowed when the user is not read-only or is an administrator, so the
            ' admin level overrides the read-only flag.
            If TPFormMain.blnReadOnly = False Or TPFormMain.blnAdminLevel = True Then
                ClearDeducteeInfo()
                ' Only deductee mode assigns a new assessee number, which is kept in the shared
                ' TPFormMain.intDeducteeAssesseeNo, and then generates an id.
                TPFormMain.intDeducteeAssesseeNo = GenerateAssesseeNo()
                GenerateDeducteeId()
            Else
                ' The refusal names the logged-in user; the cursor is reset here because Exit Sub
                ' skips ExitLine.
                MsgBox("Deductee Master Information is Read Only for " & TPFormMain.strLoginUserName & ". Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Else
            If TPFormMain.blnReadOnly = False Or TPFormMain.blnAdminLevel = True Then
                ' Purchaser mode only clears the fields; no number or id is generated here.
                ClearDeducteeInfo()
            Else
                MsgBox("Purchaser Master Information is Read Only for " & TPFormMain.strLoginUserName & ". Contact your administrator.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If


        ' Reached only after the rights check passed in either mode.
        blnWorkInitialised = True

        ' The bold font and the background image taken from frmAttaindenceRegForm.Button5 mark
        ' Add/Update and Cancel as the buttons to use next.
        cmdAddupdateDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmdCancelDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmdAddupdateDeductee.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
        cmdCancelDeductee.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
        ' The shared TPFormMain.blnNewDeductee flag records that the form is in new-record mode,
        ' and blnDontChangeDeducteeMasterInfo is cleared so the master fields may change.
        TPFormMain.blnNewDeductee = True
        ' True switches the deductee controls to their editing back colour.
        ChangeBackColorOfDeducteeControls(True)
        TPFormMain.blnDontChangeDeducteeMasterInfo = False
        ' The DropDown style lets the user type a ward or group value that is not in the list.
        cboDeducteeWard.DropDownStyle = ComboBoxStyle.DropDown
        cboDeducteeGroup.DropDownStyle = ComboBoxStyle.DropDown
        txtDeducteeName.Focus()
        ' Starting the timer makes the Add/Update button blink until the timer is stopped
        ' elsewhere.
        timBlinkAddUpdateButton.Enabled = True
ExitLine:
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Errors.LogError(Err.Description, "frmAI - cmdAddDeductee_Click", True)
        Resume ExitLine
    End Sub

    ''' <summary>
    ''' The hover effect is applied only when the colour theme is enabled, using the shared routine
    ''' on frmAttaindenceRegForm.
    ''' </summary>
    Private Sub cmdAddnew_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddnew.MouseHover
        If TPFormMain.blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cmdAddnew)
        End If
    End Sub

    ''' <summary>
    ''' Undoes the hover effect on leave under the same theme condition, so both handlers must be
    ''' kept in step.
    ''' </summary>
    Private Sub cmdAddnew_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddnew.MouseLeave
        If TPFormMain.blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cmdAddnew)
        End If
    End Sub


End Class
