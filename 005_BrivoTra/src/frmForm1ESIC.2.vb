' Edits one employee's ESIC Form No. 1 declaration: a header record, nominee rows and family rows,
' all keyed by the AssesseeNo of the employee chosen in cboempName. Choosing an employee clears
' the form and then reloads it from the three tables, so the fields never mix two employees.
' Delete removes that employee's rows from all three tables and then clears the form. Preview and
' bulk print both first build crForm1ESIC for the same AssesseeNo, then hand it to a viewer or to
' frmPrint. The methods share StrSql, the cnTpForms connection and the selected index of
' cboempName.
Imports System.Data.SqlClient
Imports TaxProCommon
Partial Public Class frmForm1ESIC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the declaration fields and both grids to blank, with the signing date set to today.
    ''' Loading calls it first, so values from the last employee don't survive when the new one has
    ''' no saved row.
    ''' </summary>
    Private Sub ClearForm()
        Me.txtInsuranceNo.Text = ""
        Me.txtFatherName.Text = ""
        Me.mskDOB.Text = ""
        Me.chkMarried.Checked = False
        Me.chkUnmarried.Checked = False
        Me.chkWidower.Checked = False
        Me.chkFemale.Checked = False
        Me.chkMale.Checked = False
        Me.txtPresentAdd1.Text = ""
        Me.txtPresentAdd2.Text = ""
        Me.txtPresentPin.Text = ""
        Me.txtPresentPhone.Text = ""
        Me.txtPresentEmail.Text = ""
        Me.txtPermanentAdd1.Text = ""
        Me.txtPermanentAdd2.Text = ""
        Me.txtPermanentEmail.Text = ""
        Me.txtPermanentPin.Text = ""
        Me.txtPermanentPhone.Text = ""
        Me.txtBrOffice.Text = ""
        Me.txtDispensary.Text = ""
        Me.txtIDCardName.Text = ""
        Me.txtIDCardBrOffice.Text = ""
        Me.txtIDCardDispesary.Text = ""
        Me.txtIDCardEmployerAdd.Text = ""
        Me.txtIDCardEmployerAdd2.Text = ""
        Me.txtIDCardEmployersCode.Text = ""
        Me.txtIDCardInsNo.Text = ""
        Me.txtValidity.Text = ""
        ' The signing date is not left blank: it defaults to today in day/month/year form, the
        ' same format the report printing uses.
        mskDated.Text = Format(Today, "dd/MM/yyyy")
        ' Clears from row 0 across every non-empty row and all columns. Row counts are not
        ' reduced, so rows added earlier by Advance or by loading stay as blank rows.
        Me.sprFamilyParticulars_Sheet1.ClearRange(0, 0, Me.sprFamilyParticulars_Sheet1.NonEmptyRowCount, Me.sprFamilyParticulars_Sheet1.ColumnCount, True)
        Me.sprNomineeDetails_Sheet1.ClearRange(0, 0, Me.sprNomineeDetails_Sheet1.NonEmptyRowCount, Me.sprNomineeDetails_Sheet1.ColumnCount, True)

    End Sub

    ''' <summary>
    ''' Fills the form from the header, nominee and family tables in turn for the selected
    ''' AssesseeNo. The caller must ensure an employee is selected, because the key is read from
    ''' cboempName.SelectedIndex.
    ''' </summary>
    Private Sub LoadForm1ESICInfo()

        'Load the Form1 Details
        Dim cmdTmp As New SqlCommand(StrSql, cnTpForms)
        Dim iRow As Integer
        StrSql = "SELECT * FROM dbo.[FormNo1_ESIC] WHERE AssesseeNo=@AssesseeNo"
        Dim cmd As New SqlCommand(StrSql, cnTpForms)
        cmd.Parameters.AddWithValue("@AssesseeNo", Me.cboempName.Items(cboempName.SelectedIndex)("AssesseeNo").ToString)
        Dim dr As SqlDataReader = Nothing
        Try
            dr = cmd.ExecuteReader
            ' Only the first header row is read. HasRows then decides whether the fields are
            ' filled at all.
            dr.Read()
            If dr.HasRows = True Then
                With dr
                    txtFatherName.Text = .Item("FatherName")
                    txtInsuranceNo.Text = .Item("InsuranceNo")
                    mskDOB.Text = .Item("DOB")
                    ' Marital status is stored as one letter: U checks Unmarried, M checks Married
                    ' and W checks Widower. Any other letter, or NULL, leaves all three boxes
                    ' unchecked.
                    If IsDBNull(.Item("MaritalStatus")) = False Then
                        If .Item("MaritalStatus") = "U" Then
                            chkUnmarried.Checked = True
                        ElseIf .Item("MaritalStatus") = "M" Then
                            chkMarried.Checked = True
                        ElseIf .Item("MaritalStatus") = "W" Then
                            chkWidower.Checked = True
                        End If
                    End If
                    txtPresentAdd1.Text = .Item("PresentAdd1")
                    txtPresentAdd2.Text = .Item("PresentAdd2")
                    txtPresentPin.Text = .Item("PresentPin")
                    txtBrOffice.Text = .Item("BrOffice")
                    txtPermanentAdd1.Text = .Item("PermanentAdd1")
                    txtPermanentAdd2.Text = .Item("PermanentAdd2")
                    txtPermanentPin.Text = .Item("PermanentPin")
                    txtDispensary.Text = .Item("Dispensary")
                    txtValidity.Text = .Item("Validity")
                    txtPrevInsNo.Text = .Item("PrevInsNo")
                    txtPrevEmployerCode.Text = .Item("PrevEmployersCode")
                    txtEmployerCode.Text = IIf(IsDBNull(.Item("EmployerCode")) = True, "", .Item("EmployerCode"))
                    txtPrevEmployerName.Text = .Item("PrevEmployerName")
                    txtPrevEmployerAdd1.Text = .Item("PrevEmployerAdd1")
                    txtEmail.Text = .Item("PrevEmployerEmail")
                    mskDated.Text = .Item("Dated")
                    mskApptDate.Text = .Item("AppDate")
                    txtPrevPin.Text = IIf(IsDBNull(.Item("PrevPin")) = True, "", .Item("PrevPin"))
                    txtPresentPhone.Text = IIf(IsDBNull(.Item("PresentPhone")) = True, "", .Item("PresentPhone"))
                    txtPresentEmail.Text = IIf(IsDBNull(.Item("PresentEmail")) = True, "", .Item("PresentEmail"))
                    txtPermanentPhone.Text = IIf(IsDBNull(.Item("PermanentPhone")) = True, "", .Item("PermanentPhone"))
                    txtPermanentEmail.Text = IIf(IsDBNull(.Item("PermanentEmail")) = True, "", .Item("PermanentEmail"))
                    ' Sex is a bit column: True checks Male and False checks Female. The
                    ' CheckedChanged handlers below then set the other box to the opposite state.
                    If .Item("Sex") = True Then
                        chkMale.Checked = True
                    ElseIf .Item("Sex") = False Then
                        chkFemale.Checked = True
                    End If


                    ' The ID-card section is copied from the text boxes filled just above. It must
                    ' come after those assignments, or it would copy stale or blank values.
                    txtIDCardName.Text = Me.cboempName.Text
                    txtIDCardInsNo.Text = txtInsuranceNo.Text
                    txtIDCardDispesary.Text = txtDispensary.Text
                    txtIDCardBrOffice.Text = txtBrOffice.Text
                    mskIDCardApptDate.Text = mskApptDate.Text
                    txtIDCardEmployersCode.Text = txtEmployerCode.Text
                    ' The employer address boxes are not loaded from this table, so whatever they
                    ' already hold is copied to the ID card.
                    txtIDCardEmployerAdd.Text = txtEmployerAdd1.Text
                    txtIDCardEmployerAdd2.Text = txtEmployerAdd2.Text
                End With

            End If
            ' Each reader is closed before the next command runs. A SqlClient connection allows
            ' only one open reader unless multiple active result sets are enabled.
            dr.Close()
            StrSql = "SELECT * FROM dbo.[FormNo1_ESIC_NomineeDetails] WHERE AssesseeNo=@AssesseeNo"
            Dim cmdTmp1 As New SqlCommand(StrSql, cnTpForms)
            cmdTmp1.Parameters.AddWithValue("@AssesseeNo", Me.cboempName.Items(cboempName.SelectedIndex)("AssesseeNo").ToString.ToString)
            dr = cmdTmp1.ExecuteReader
            iRow = 0
            With dr
                While dr.Read()
                    ' The grid grows one row at a time when there are more nominees than rows. For
                    ' example, with 2 rows and 3 nominees, the third read raises RowCount to 3.
                    If iRow >= sprNomineeDetails_Sheet1.RowCount Then sprNomineeDetails_Sheet1.RowCount += 1
                    sprNomineeDetails_Sheet1.Cells(iRow, 0).Text = .Item("Name")
                    sprNomineeDetails_Sheet1.Cells(iRow, 1).Text = .Item("Relationship")
                    sprNomineeDetails_Sheet1.Cells(iRow, 2).Text = .Item("Address")
                    iRow = iRow + 1
                End While
            End With
            dr.Close()
            StrSql = "SELECT *FROM dbo.[FormNo1_ESIC_FamilyDetails] WHERE AssesseeNo=@AssesseeNo"
            Dim cmdTmp2 As New SqlCommand(StrSql, cnTpForms)
            cmdTmp2.Parameters.AddWithValue("@AssesseeNo", Me.cboempName.Items(cboempName.SelectedIndex)("AssesseeNo").ToString.ToString)
            dr = cmdTmp2.ExecuteReader
            iRow = 0

            With dr
                While dr.Read()
                    If iRow >= sprFamilyParticulars_Sheet1.RowCount Then sprFamilyParticulars_Sheet1.RowCount += 1

                    sprFamilyParticulars_Sheet1.Cells(iRow, 0).Text = .Item("Name")
                    sprFamilyParticulars_Sheet1.Cells(iRow, 1).Text = .Item("DOB")
                    sprFamilyParticulars_Sheet1.Cells(iRow, 2).Text = .Item("Relationship")

                    ' ResidingWith picks one of two check columns: column 3 when true and column 4
                    ' when false. This matches the pairing kept by
                    ' sprFamilyParticulars_ButtonClicked.
                    If .Item("ResidingWith") Then
                        sprFamilyParticulars_Sheet1.Cells(iRow, 3).Text = True
                    Else
                        sprFamilyParticulars_Sheet1.Cells(iRow, 4).Text = True
                    End If
                    sprFamilyParticulars_Sheet1.Cells(iRow, 5).Text = .Item("Town")
                    sprFamilyParticulars_Sheet1.Cells(iRow, 6).Text = .Item("State")
                    iRow = iRow + 1

                End While
            End With
            dr.Close()
        Finally
            ' A failure while a reader is open (a NULL column read as text, say) skips its Close above,
            ' so it is closed here and the shared connection stays usable. The callers log the error.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Setting the other box to the opposite state fires that box's handler, which writes back the
    ''' value this box already holds. No further change event follows, so the pair settles with one
    ''' box checked.
    ''' </summary>
    Private Sub chkMale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMale.CheckedChanged

        Me.chkFemale.Checked = Not (Me.chkMale.Checked)

    End Sub

    Private Sub chkFemale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFemale.CheckedChanged
        Me.chkMale.Checked = Not (Me.chkFemale.Checked)

    End Sub

    Private Sub chkMarried_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMarried.CheckedChanged

    End Sub

    Private Sub chkUnmarried_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnmarried.CheckedChanged

    End Sub

    Private Sub chkWidower_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWidower.CheckedChanged

    End Sub


    Private Sub sprFamilyParticulars_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprFamilyParticulars.Advance
        ' AdvanceNext is set when the user moves forward past the last cell, so a new blank family
        ' row is appended for entry.
        If e.AdvanceNext Then
            Me.sprFamilyParticulars_Sheet1.RowCount = Me.sprFamilyParticulars_Sheet1.RowCount + 1
        End If
    End Sub


    ''' <summary>
    ''' Columns 3 and 4 are the two residing-with check cells. Clicking one sets the other to its
    ''' opposite, so each row keeps exactly one of them checked.
    ''' </summary>
    Private Sub sprFamilyParticulars_ButtonClicked(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprFamilyParticulars.ButtonClicked
        If e.Column = 3 Then
            Me.sprFamilyParticulars_Sheet1.Cells(e.Row, 4).Value = Not sprFamilyParticulars_Sheet1.Cells(e.Row, 3).Value
        ElseIf e.Column = 4 Then
            Me.sprFamilyParticulars_Sheet1.Cells(e.Row, 3).Value = Not sprFamilyParticulars_Sheet1.Cells(e.Row, 4).Value
        End If
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        'Delete Form1 Informastion
        Try
            Me.Cursor = Cursors.WaitCursor
            If Me.cboempName.SelectedIndex = -1 Then Exit Sub
            If MsgBox("Do you want to delete the Declaration Details For " & Me.cboempName.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            ' The three DELETE statements run as one batch, so they all share the single
            ' @AssesseeNo parameter.
            StrSql = "DELETE FROM dbo.[FormNo1_ESIC] WHERE AssesseeNo=@AssesseeNo"
            StrSql = StrSql & vbCrLf & "DELETE FROM dbo.[FormNo1_ESIC_FamilyDetails] WHERE AssesseeNo=@AssesseeNo"
            StrSql = StrSql & vbCrLf & "DELETE FROM dbo.[FormNo1_ESIC_NomineeDetails] WHERE AssesseeNo=@AssesseeNo"
            Dim cmd As New Data.SqlClient.SqlCommand(StrSql, cnTpForms)
            ' The key is the selected employee's AssesseeNo, as SaveForm1ESICInfo writes it.
            cmd.Parameters.AddWithValue("@AssesseeNo", cboempName.Items(cboempName.SelectedIndex)("AssesseeNo").ToString)
            ' The batch returns no result set. ExecuteScalar is used only to run it.
            cmd.ExecuteScalar()
            MsgBox("Form Delete Successfully.")
            ' The fields are cleared but the employee stays selected, so choosing the same
            ' employee again reloads nothing.
            ClearForm()

        Catch ex As Exception
            Errors.LogError(ex.Message, "btnDelete_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

        ' Delete the From1 Information 

    End Sub

    Private Sub cboempName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboempName.SelectedIndexChanged
        ' The declaration of the chosen employee replaces the one shown.
        If cboempName.SelectedIndex = -1 Then Exit Sub
        Try
            ' Clearing must come first, because loading only writes the fields and grid rows it
            ' has data for.
            ClearForm()
            LoadForm1ESICInfo()
        Catch ex As Exception
            Errors.LogError(ex.Message, "cboempName_SelectedIndexChanged", True)
        End Try
    End Sub

    Private Sub sprNomineeDetails_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprNomineeDetails.Advance
        If e.AdvanceNext Then
            ' Advancing past the last cell adds a blank row, as in the family grid.
            Me.sprNomineeDetails_Sheet1.RowCount = Me.sprNomineeDetails_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprFamilyParticulars_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprFamilyParticulars.KeyDown, sprNomineeDetails.KeyDown
        ' Delete clears the active cell of either grid, when it is selected.
        If e.KeyCode <> Keys.Delete Then Exit Sub
        ' The sheet is taken from the sender, so this one handler serves both grids.
        Dim sheet As FarPoint.Win.Spread.SheetView = CType(sender, FarPoint.Win.Spread.FpSpread).ActiveSheet
        Dim intRow As Integer = sheet.ActiveRowIndex
        Dim intCol As Integer = sheet.ActiveColumnIndex
        If intRow <> -1 And intCol <> -1 AndAlso sheet.IsSelected(intRow, intCol) Then
            sheet.Cells(intRow, intCol).ResetText()
        End If
    End Sub

    Private Sub PrintSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSheetToolStripMenuItem.Click
        ' Prints the grid the menu was opened on.
        If ContextMenuStrip1.SourceControl Is Nothing Then Exit Sub
        Try
            ' The grid is printed with the employee's name in upper case in the title and today's
            ' date.
            PrintSpreadSheet(ContextMenuStrip1.SourceControl, "Form No. 1 (ESIC) - " & UCase(cboempName.Text), Format(Today, "dd/MM/yyyy"))
        Catch ex As Exception
            Errors.LogError(ex.Message, "PrintSheetToolStripMenuItem_Click", True)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the Form No. 1 report of the chosen employee into crForm1ESIC. The report reads the
    ''' declaration saved under the employee's AssesseeNo, the key SaveForm1ESICInfo writes.
    ''' </summary>
    Private Sub BuildForm1ESICReport()
        crForm1ESIC = New FormNo1ESIC
        ' Val turns a missing or non-numeric registry value into 0, so only a stored 1 selects
        ' integrated authentication.
        Dim intOptIntegrated As Integer = Val(GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "AuthenticationMode"))
        If intOptIntegrated = 1 Then
            crForm1ESIC.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
        Else
            crForm1ESIC.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
            ' Otherwise, the user name and password are read from the registry, decrypted and
            ' passed as an explicit logon.
            crForm1ESIC.DataSourceConnections(0).SetLogon(DecryptString(GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "UserName")), DecryptString(GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "Password")))
        End If
        ' The report's AssesseeNo parameter limits it to the selected employee. An employee must
        ' be selected before this is called.
        crForm1ESIC.SetParameterValue("AssesseeNo", cboempName.Items(cboempName.SelectedIndex)("AssesseeNo").ToString)
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            If cboempName.SelectedIndex = -1 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' The report is blocked only when the license is not LIC_VER and the trial has
            ' expired. Exit Sub still runs the Finally block, so the cursor is restored.
            If LicenseType <> License_Type.LIC_VER And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Contoso Softech Pvt. Ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The report is rebuilt on every preview, so it always reflects the current selection
            ' and connection settings.
            BuildForm1ESICReport()
            Dim frmPreview As New frmRepPreview
            frmPreview.Text = "Form No.1 Preview For - " & UCase(cboempName.Text)
            frmPreview.crsReportViewer.ReportSource = crForm1ESIC
            frmPreview.Show()
        Catch ex As Exception
            Errors.LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Works like preview, with the same selection and license checks, but passes the built report
    ''' to frmPrint instead of a viewer window.
    ''' </summary>
    Private Sub cmdbulkPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdbulkPrint.Click
        Try
            If cboempName.SelectedIndex = -1 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            If LicenseType <> License_Type.LIC_VER And TrialVersionExpired = True Then
                MsgBox("Trail Version Expired.Contact Contoso Softech Pvt. Ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If
            BuildForm1ESICReport()
            ' frmPrint prints crForm1ESIC with the settings it keeps for this form.
            bytePrintForm = Print_Forms.Form_1AESIC
            frmPrint.Show()
        Catch ex As Exception
            Errors.LogError(ex.Message, "cmdbulkPrint_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
