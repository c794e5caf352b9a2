' Drives an MDI child form for the annual PF return: it previews or prints the Form 6A Crystal
' report, fills the member grid from employee tables, and raises change flags as grids and text
' boxes are edited. Preview and Print follow the same order: build a fresh crForm6A, connect it
' using authentication settings from the registry, apply the assessee and financial-year
' parameters, call PopulateForm6A, then show a form. Changing the financial year clears and
' reloads the Form 6A data. Module-level state is shared with other code: crForm6A, StrSql,
' sqlCmdTPForms, sqlReaderTPForms, bytePrintForm and the blnXxxChanged flags.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class PFAnnualReturn1
    Inherits System.Windows.Forms.Form

    Dim blnLoadingmargin As Boolean = False
    ''' <summary>
    ''' Builds and displays the report in a non-modal preview window. Handled errors are only logged
    ''' and never rethrown.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The trial-expiry check applies only when blnPayRollModule is False. Returning here
            ' still runs the Finally, so the cursor is restored.
            If blnPayRollModule = False Then
                If TrialVersionExpired = True Then
                    MsgBox("Trail Version of Payroll Module is Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information)
                    Return
                End If
            End If

            Dim CrParam As New ParameterValues
            Dim crParamDef As ParameterFieldDefinition
            Dim CrDiscreteParam As New ParameterDiscreteValue

            Dim frmFormNoPreview As New frmRepPreview

            ' A new report object is used per click so its parameter CurrentValues start empty.
            ' Reusing the old one would append another value to each parameter on every click.
            crForm6A = Nothing
            crForm6A = New PFForm6A

            Dim iAuthMode As Integer
            ' Val yields 0 for empty or non-numeric text, so any stored mode other than 1 takes
            ' the SQL-logon branch.
            iAuthMode = Val(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "AuthenticationMode"))
            Dim strUserName As String = DecryptString(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "UserName"))
            Dim strPassword As String = DecryptString(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "Password"))

            ' Mode 1 opens the first data source connection with integrated security. Otherwise
            ' the connection gets the decrypted user name and password. Only connection index 0 is
            ' configured.
            If iAuthMode = 1 Then
                crForm6A.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
            Else
                crForm6A.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                crForm6A.DataSourceConnections.Item(0).SetLogon(strUserName, strPassword)
            End If

            ' Each parameter follows the same sequence: fetch its definition by name, take
            ' CurrentValues, add the discrete value, then apply. Skipping ApplyCurrentValues would
            ' leave the report without the value.
            CrDiscreteParam.Value = intDeductorAssesseeNo
            crParamDef = crForm6A.DataDefinition.ParameterFields.Item("intAssesseeNo")
            CrParam = crParamDef.CurrentValues
            CrParam.Add(CrDiscreteParam)
            crParamDef.ApplyCurrentValues(CrParam)

            ' strFY takes the first four characters of the year text. For example, "2019-2020"
            ' gives "2019".
            CrDiscreteParam.Value = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            crParamDef = crForm6A.DataDefinition.ParameterFields.Item("strFY")
            CrParam = crParamDef.CurrentValues
            CrParam.Add(CrDiscreteParam)
            crParamDef.ApplyCurrentValues(CrParam)

            ' PopulateForm6A runs after the parameters are set and before the viewer gets the
            ' report.
            PopulateForm6A()

            frmFormNoPreview.Text = "Form No. 6 A Details For  - " & UCase(txtEstablishmentName.Text)

            Dim marg As PageMargins = crForm6A.PrintOptions.PageMargins
            ' Stored margins are multiplied by 56.7: a stored 10 becomes 567. A missing or
            ' non-numeric value becomes 0. The margins are read back, changed and applied together
            ' through ApplyPageMargins.
            marg.topMargin = Val(GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Annual Return 1 Top Margin")) * 56.7 'Set the top margin according to your need 
            marg.leftMargin = Val(GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Annual Return 1 Left Margin")) * 56.7
            crForm6A.PrintOptions.ApplyPageMargins(marg)

            ' Show is non-modal, so this handler returns while the preview stays open.
            frmFormNoPreview.crsReportViewer.ReportSource = crForm6A
            frmFormNoPreview.Show()
            frmFormNoPreview.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Prepares crForm6A like Preview but sets no margins and binds no viewer. Instead it sets the
    ''' module-level bytePrintForm to Annual_Return1 and opens frmPrint, which receives no arguments
    ''' here.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim frmPrint As New frmPrint
            Dim CrParam As New ParameterValues
            Dim crParamDef As ParameterFieldDefinition
            Dim CrDiscreteParam As New ParameterDiscreteValue

            crForm6A = Nothing
            crForm6A = New PFForm6A

            bytePrintForm = Print_Forms.Annual_Return1

            Dim iAuthMode As Integer
            iAuthMode = Val(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "AuthenticationMode"))
            Dim strUserName As String = DecryptString(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "UserName"))
            Dim strPassword As String = DecryptString(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "Password"))

            If iAuthMode = 1 Then
                crForm6A.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
            Else
                crForm6A.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                crForm6A.DataSourceConnections.Item(0).SetLogon(strUserName, strPassword)
            End If

            CrDiscreteParam.Value = intDeductorAssesseeNo
            crParamDef = crForm6A.DataDefinition.ParameterFields.Item("intAssesseeNo")
            CrParam = crParamDef.CurrentValues
            CrParam.Add(CrDiscreteParam)
            crParamDef.ApplyCurrentValues(CrParam)

            CrDiscreteParam.Value = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            crParamDef = crForm6A.DataDefinition.ParameterFields.Item("strFY")
            CrParam = crParamDef.CurrentValues
            CrParam.Add(CrDiscreteParam)
            crParamDef.ApplyCurrentValues(CrParam)

            PopulateForm6A()

            frmPrint.Show()
            frmPrint.BringToFront()

        Catch ex As Exception

            LogError(ex.Message, "btnPrint_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' When the grid advances forward, one row is inserted at the active row index.
    ''' </summary>
    Private Sub sprMemberParticulars_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprMemberParticulars.Advance
        Try
            If e.AdvanceNext = True Then
                sprMemberParticulars_Sheet1.AddRows(sprMemberParticulars_Sheet1.ActiveRowIndex, 1)
            End If
        Catch ex As Exception
            LogError(ex.Message, "sprMemberParticulars_Advance", True)
        End Try
    End Sub

    Private Sub sprMemberParticulars_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprMemberParticulars.KeyDown
        Dim iRow As Integer = -1
        Dim lCol As Integer = -1
        Try

            ' Delete clears only the active cell, and only when that cell is selected. Other
            ' selected cells keep their text.
            If e.KeyCode = Keys.Delete Then
                iRow = sprMemberParticulars_Sheet1.ActiveRowIndex
                lCol = sprMemberParticulars_Sheet1.ActiveColumnIndex

                If Not (iRow = -1) And Not (lCol = -1) Then
                    If sprMemberParticulars_Sheet1.IsSelected(iRow, lCol) = True Then
                        sprMemberParticulars_Sheet1.Cells(iRow, lCol).ResetText()
                    End If
                End If
            End If
        Catch ex As Exception
            LogError(ex.Message, "sprMemberParticulars_KeyDown", True)
        End Try
    End Sub

    Private Sub sprRemitances_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprRemitances.EditChange
        ' Any in-cell edit of the remittance grid marks remittance details as changed.
        blnRemittenceDetailsChanged = True
    End Sub

    Private Sub sprRemitances_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprRemitances.KeyDown
        Dim iRow As Integer = -1
        Dim lCol As Integer = -1

        Try
            If e.KeyCode = Keys.Delete Then
                iRow = sprRemitances_Sheet1.ActiveRowIndex
                lCol = sprRemitances_Sheet1.ActiveColumnIndex

                If Not (iRow = -1) And Not (lCol = -1) Then
                    ' Column 0 of the remittance grid is never cleared by the Delete key.
                    If lCol = 0 Then
                        Return
                    End If
                    If sprRemitances_Sheet1.IsSelected(iRow, lCol) = True Then
                        sprRemitances_Sheet1.Cells(iRow, lCol).ResetText()
                    End If
                End If
            End If
        Catch ex As Exception
            LogError(ex.Message, "sprRemitances_KeyDown", True)
        End Try
    End Sub

    Private Sub mnuCalculator_Click(sender As Object, e As EventArgs) Handles mnuCalculator.Click
        Try
            ' Launches the calculator from a fixed path. If the launch fails, the error is only
            ' logged.
            Shell("C:\WINDOWS\system32\calc.exe", AppWinStyle.NormalFocus)
        Catch ex As Exception
            LogError(ex.Message, "mnuCalculator_Click", True)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Replaces the member grid with one row per PF-applicable employee of the current deductor and
    ''' assessee, sorted by first name. Only the account number, name and employee ID columns are
    ''' filled. Declining the prompt leaves the grid unchanged.
    ''' </summary>
    Private Sub btnFIllEmployeeDetails_Click(sender As Object, e As EventArgs) Handles btnFIllEmployeeDetails.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim iRowCount As Integer

            If MsgBox("You will fill only Employee Names & their PF Account Nos. any other details will not be populated." & ControlChars.NewLine & "Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Return
            End If

            ' The clear covers the block from row 0, column 0 through the current non-empty row
            ' and column counts.
            sprMemberParticulars_Sheet1.ClearRange(0, 0, sprMemberParticulars_Sheet1.NonEmptyRowCount, sprMemberParticulars_Sheet1.NonEmptyColumnCount, True)

            ' Both filters use command parameters taken from intDeductorId and
            ' intDeductorAssesseeNo rather than concatenated text.
            StrSql = "Select A.FirstName,A.MiddleName,A.LastName,A.EmployeeID,B.PFAccountNo From [EmployeeInfo] A,[Employee PFVPF Details] B Where A.EmployeeID=B.EmployeeID And A.DeductorID=@DeductorID And B.DeductorAssesseeNo=@DeductorAssesseeNo And B.PFApplicable=1  Order By A.FirstName"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows Then
                iRowCount = 0

                Do While sqlReaderTPForms.Read

                    ' This keeps one spare row after the last filled row. With 5 rows, the record
                    ' at index 4 grows the sheet to 6.
                    If iRowCount >= sprMemberParticulars_Sheet1.RowCount - 1 Then
                        sprMemberParticulars_Sheet1.Rows.Count = sprMemberParticulars_Sheet1.Rows.Count + 1
                    End If

                    ' Null name parts become empty strings but the separating spaces remain. A
                    ' null middle name therefore leaves two spaces between the first and last
                    ' names.
                    strName = IIf(IsDBNull(sqlReaderTPForms.Item(0)), "", sqlReaderTPForms.Item(0))
                    strName = strName + " " + IIf(IsDBNull(sqlReaderTPForms.Item(1)), "", sqlReaderTPForms.Item(1))
                    strName = strName + " " + IIf(IsDBNull(sqlReaderTPForms.Item(2)), "", sqlReaderTPForms.Item(2))

                    sprMemberParticulars_Sheet1.Cells(iRowCount, 1).Text = strName

                    ' Column 0 gets the PF account number, column 1 the full name, and column 10
                    ' the employee ID.
                    sprMemberParticulars_Sheet1.Cells(iRowCount, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item(4)), "", sqlReaderTPForms.Item(4))

                    sprMemberParticulars_Sheet1.Cells(iRowCount, 10).Text = sqlReaderTPForms.Item("EmployeeId")
                    iRowCount = iRowCount + 1
                Loop
            End If
            sqlReaderTPForms.Close()
        Catch ex As Exception
            ' Errors are logged under the name "LoadEmployeeList".
            LogError(ex.Message, "LoadEmployeeList", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' On a year change, the previous Form 6A data is cleared, the return period is set from the
    ''' year text, and the data is reloaded.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor

            ' An empty selection exits early, but the Finally still runs.
            If cboFinancialYear.Text = vbNullString Then
                Exit Sub
            End If

            ClearForm6A()

            ' For "2019-2020", From becomes "01042019" and To becomes "31/032020". The first uses
            ' the first four characters and the second the last four.
            mskAnnualReturnFrom.Text = "0104" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            mskAnnualReturnTo.Text = "31/03" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)

            ' LoadForm6A runs after ClearForm6A, so nothing from the previously selected year is
            ' left behind.
            LoadForm6A()


        Catch ex As Exception
            LogError(ex.Message, "cboFinancialYear_ClickEvent", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' MdiParent is assigned after InitializeComponent, so the form opens inside the main form
    ''' frmTaxProMainForm.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' All hover and leave handlers delegate to frmAttaindenceRegForm's helpers, so the buttons
    ''' share one visual effect.
    ''' </summary>
    Private Sub btnFIllEmployeeDetails_MouseHover(sender As Object, e As EventArgs) Handles btnFIllEmployeeDetails.MouseHover
        frmAttaindenceRegForm.BtnMouseoverEffect(btnFIllEmployeeDetails)
    End Sub

    Private Sub btnFIllEmployeeDetails_MouseLeave(sender As Object, e As EventArgs) Handles btnFIllEmployeeDetails.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(btnFIllEmployeeDetails)
    End Sub

    Private Sub btnFillFromPaymentDetails_MouseHover(sender As Object, e As EventArgs) Handles btnFillFromPaymentDetails.MouseHover
        frmAttaindenceRegForm.BtnMouseoverEffect(btnFillFromPaymentDetails)
    End Sub

    Private Sub btnFillFromPaymentDetails_MouseLeave(sender As Object, e As EventArgs) Handles btnFillFromPaymentDetails.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(btnFillFromPaymentDetails)
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        frmAttaindenceRegForm.BtnMouseoverEffect(btnSave)
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(btnSave)
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As EventArgs) Handles btnPreview.MouseHover
        frmAttaindenceRegForm.BtnMouseoverEffect(btnPreview)
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As EventArgs) Handles btnPreview.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(btnPreview)
    End Sub

    Private Sub btnPrint_MouseHover(sender As Object, e As EventArgs) Handles btnPrint.MouseHover
        frmAttaindenceRegForm.BtnMouseoverEffect(btnPrint)
    End Sub

    Private Sub btnPrint_MouseLeave(sender As Object, e As EventArgs) Handles btnPrint.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(btnPrint)
    End Sub

    Private Sub btnDelete_MouseHover(sender As Object, e As EventArgs) Handles btnDelete.MouseHover
        frmAttaindenceRegForm.BtnMouseoverEffect(btnDelete)
    End Sub

    Private Sub btnDelete_MouseLeave(sender As Object, e As EventArgs) Handles btnDelete.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(btnDelete)
    End Sub

#Region "Form Closing And Cleaning Coding"

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        frmAttaindenceRegForm.BtnMouseoverEffect(btnClose)
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(btnClose)
    End Sub

#End Region

    ''' <summary>
    ''' Any text change in the member grid marks the member details as changed.
    ''' </summary>
    Private Sub sprMemberParticulars_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sprMemberParticulars.TextChanged
        blnMemberDetailsChanged = True
    End Sub

    ''' <summary>
    ''' One handler serves eleven header text boxes. An edit in any of them sets blnFormChanged.
    ''' </summary>
    Private Sub txtADMCharges_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEsttAddr3.TextChanged, txtEsttaddr2.TextChanged, txtEsttAddr1.TextChanged, txtEstablishmentName.TextChanged, txtNoOfMember.TextChanged, txtCodeNo.TextChanged, txtStatutoryRate.TextChanged, txtAggrgateContributions.TextChanged, txtADMCharges.TextChanged, txtRemittances.TextChanged, txtTotalNoOfContributions.TextChanged
        blnFormChanged = True
    End Sub

    Private Sub sprMemberParticulars_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprMemberParticulars.CellClick

    End Sub


End Class
