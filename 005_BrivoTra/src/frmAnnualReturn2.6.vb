#Region "Import NameSpace"
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
#End Region
Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

#Region "Global Variable "
#End Region

#Region "Declare Data Adapter"
#End Region

#Region "Declare DataSet"
#End Region

#Region "Controls"
#End Region


#Region "Save Form No.3A"
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Error:- trying to save blank form 3a even when not selected from combobox
        'Fixed Date   :- 25 Dec 15
        'Solution :- Check weather any value is selected fromcombobox by checking selected index

        'Check if any option Selected from Employee Combo Box
        If cboEmployeeList.SelectedIndex = -1 Then
            ' Saving needs a selected employee because the record is keyed by employee ID.
            MsgBox("Please Select Employee.", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Call Save Function
        SaveAnnualReturn2()
    End Sub
#End Region

#Region "Preview Form No.3A"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Preview the document
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    '''    Create an object of frmRepPreview, Create an object of Annual Return 2
    '''    and show the report
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            'Call to check the payroll version
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information)
                ' Leaving from inside Try still runs Finally and restores the cursor.
                Exit Sub
            End If

            'Create an object of Report Preview
            Dim frm As New frmRepPreview()
            'Create an object of Report Document as Null
            crAnnualReturn2 = Nothing
            'Assign new object to opned Report Docment
            crAnnualReturn2 = New AnnualReturn2()
            'Call to populate the report

            PopulateAnnualReturn2()
            'Assign Caption
            frm.Text = "Form No. 3 A - " & UCase(cboEmployeeList.Text)

            'Create an object of pagemargins to set the reports margin
            Dim mg As PageMargins = crAnnualReturn2.PrintOptions.PageMargins
            ' cnvert in current to twips
            mg.topMargin = CInt(Val((RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Annual Return 2 Top Margin"))) * 56.7)
            ' Registry margins are read as millimetres and multiplied by 56.7, the number of twips
            ' in a millimetre (1440 per inch / 25.4). For example, 10 gives 567 twips. An empty or
            ' non-numeric value gives Val = 0, so that margin becomes zero.
            mg.leftMargin = CInt(Val((RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Annual Return 2 Left Margin"))) * 56.7)
            'Assign Margin
            crAnnualReturn2.PrintOptions.ApplyPageMargins(mg)
            'Assign Crystal Reports as a source of Crystal Report Viewer
            frm.crsReportViewer.ReportSource = crAnnualReturn2
            'Show Report
            frm.Show()
            'Bring Report in Front
            frm.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Print Form No.3A"
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        'Do not Change the code of this event
        Try
            'Call to check the payroll version
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If

            'Create an object of Form Print Preview 
            Dim frm As New frmPrint()
            'Create an object of Report Document as Nothing
            crAnnualReturn2 = Nothing
            'Assign new object of Form No.3A to Report Document Former
            crAnnualReturn2 = New AnnualReturn2()
            'Assign Form Identification for Print to be Done for Form No. 3A
            bytePrintForm = Print_Forms.Annual_Return2
            'Call to Populate Fom No.3A
            PopulateAnnualReturn2()

            'Show the report
            frm.Show()
            'Bring to front
            frm.BringToFront()

        Catch ex As Exception
            LogError(ex.Message, "btnPrint_Click", True)
        End Try

    End Sub
#End Region

#Region "Fill Form No.3A From Payment Details"

    Private Sub btnFillFromPaymentDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromPaymentDetails.Click
        Try
            'Check if financial year and employee data is selected
            If cboFinancialYear.SelectedIndex = -1 Or cboEmployeeList.SelectedIndex = -1 Then Exit Sub

            'Call to fill monthly payment details
            FillFormMonthlyPaymentDetails()
        Catch ex As Exception
            LogError(ex.Message, "btnFillFromPaymentDetails_Click", True)
        Finally
            'Clear global variables
            StrSql = Nothing
            ' These are shared globals, so they are cleared here whether the fill succeeds or
            ' fails.
            sqlCmdTPForms = Nothing
            'Close reader
            sqlReaderTPForms.Close()
        End Try
    End Sub
#End Region

#Region "Delete User Defined Form No.3A"
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Exit Sub inside Try still runs Finally, so the wait cursor is reset.
            If cboEmployeeList.SelectedIndex = -1 Then Exit Sub

            'Ask user for confirmation
            If MsgBox("Do you want to delete the Form No. 3A for -" & cboEmployeeList.Text & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            'Delete Annualreturn2BasicInfo Table
            StrSql = "Delete From [AnnualReturn2BasicInfo] Where AssesseeNo=@AssesseeNo And FinancialYear=@FinancialYear And EmployeeID=@EmployeeID"

            ' Both deletes go in one command and share the same three parameters. Contribution
            ' rows use the column FY instead of FinancialYear.
            StrSql = StrSql & vbNewLine & "Delete From [Annual Return Contribution Info] Where AssesseeNo=@AssesseeNo And FY=@FinancialYear And EmployeeID=@EmployeeID"

            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            ' The FinancialYear key is only the start year, the first four characters of the combo
            ' text. Bulk print passes the same value to the report.
            sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Strings.Left(cboFinancialYear.Text, 4))
            ' The employee ID is read from the data row behind the selected combo item, not from
            ' its display text.
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", cboEmployeeList.Items(cboEmployeeList.SelectedIndex).Item("EmployeeID"))
            ' A timeout of 0 lets the command wait indefinitely.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()

            ' Cached data and fields are cleared after the delete so the screen does not show rows
            ' that no longer exist.
            dsBasicInfo.Clear()
            dsAnuualReturn.Clear()
            ClearFormAnnualReturn()


        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms.IsClosed = False Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Delete Row From The Spread"
    Private Sub mnuDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteRow.Click
        Try
            'The Code is to Delete the Row
            Dim intSelectedRow As Integer = sprContribution_Sheet1.ActiveRowIndex
            If intSelectedRow <> -1 Then
                ' After confirmation the row is blanked from column 1 to the last non-empty
                ' column. Only data is cleared and the row stays, so the serial number in column 0
                ' is kept.
                If MsgBox("Do you want to delete the selected row. ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                'Delete The Row
                sprContribution_Sheet1.ClearRange(intSelectedRow, 1, 1, sprContribution_Sheet1.NonEmptyColumnCount, True)
                ' Blanking a row counts as a contribution change, the same as typing in a cell.
                BlnContributionChanged = True
            End If
        Catch ex As Exception
            LogError(ex.Message, "mnuDeleteRow_Click", True)
        End Try
    End Sub
#End Region

#Region "Print Spread Sheet Containing FundDetails when Spread is Right mouse Clicked"
    Private Sub mnuPrintSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintSheet.Click
        Try
            ' The header uses Spread print codes: /fz sets the font size, /fb1 and /fb0 turn bold
            ' on and off, /c centres and /n starts a new line.
            Dim strHeader As String = "/fz""14""/fb1/cPF Contribution Details of F.Y." & cboFinancialYear.Text & _
                                      "/n/fz""11""/n/c/fb1" & cboEmployeeList.Text & _
                                      "/fz""11""/n/c/fb0" & "/n"

            'Call to print the Spread
            PrintSpreadSheet(sprContribution, strHeader, "Generated On:" & Date.Now)
        Catch ex As Exception
            LogError(ex.Message, "mnuPrintSheet_Click", True)
        End Try
    End Sub
#End Region

#Region "Set Data Changed to True when Data is Changed In Spread"
    ''' <summary>
    ''' Every grid edit marks contributions changed, even when the value ends up the same.
    ''' </summary>
    Private Sub sprContribution_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprContribution.EditChange
        'On Fund Details Spread Data Changes
        BlnContributionChanged = True
    End Sub
#End Region

#Region "Search The Contributions In The Spread"
    Private Sub sprContribution_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprContribution.KeyDown
        Try
            'To Search The Text In The Spread
            If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
                TPFormMain.SearchInSpreadSheet(sprContribution, Keys.F)
            End If
            'To Search For Next Occurance
            If e.KeyCode = Keys.N Then
                TPFormMain.SearchInSpreadSheet(sprContribution, Keys.N)
            End If

            'The Code is to Delete the Particular Cell Data
            If e.KeyCode <> Keys.Delete Then Exit Sub
            Dim intRowIndex As Integer = sprContribution_Sheet1.ActiveRowIndex
            Dim intcolIndex As Integer = sprContribution_Sheet1.ActiveColumnIndex

            'Dont Delete the Value of Sr.No. Column
            If intcolIndex = 0 Then Exit Sub

            If intRowIndex <> -1 And intcolIndex <> -1 Then
                If sprContribution_Sheet1.IsSelected(intRowIndex, intcolIndex) Then
                    sprContribution_Sheet1.Cells(intRowIndex, intcolIndex).ResetText()
                End If
            End If
        Catch ex As Exception
            LogError(ex.Message, "sprContribution_KeyDown", True)
        End Try
    End Sub
#End Region

#Region "Form Close"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


#End Region

#Region "Bulk Print OF Form No.3A"
    Private Sub cmdBulkPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBulkPrint.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            'Call to check the payroll version
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact JalviDex's Pvt. Ltd.", MsgBoxStyle.Information)
                ' Finally restores the cursor on this early exit too.
                Exit Sub
            End If

            Dim frmPreview As New frmRepPreview
            Dim mg As New PageMargins

            ' A new report object is created for each bulk run, so text fields and parameters
            ' start unset.
            crbulkForm3A = New BulkForm3A

            ' Set Text Objects for report
            SetCrText(crbulkForm3A, "txtAcPrefix", txtAcNoPrefix.Text)
            SetCrText(crbulkForm3A, "txtDate", mskVerificationDate.Text)

            'Database Logon
            Dim strUserID As String
            strUserID = RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro Enterprize", "UserName")
            ' Mode 1 uses Windows integrated security. Any other mode logs on with the decrypted
            ' SQL user name and password from settings.
            Select Case intPayslipAuthMode
                Case 1
                    'For Windows
                    crbulkForm3A.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
                Case Else
                    'For Mixed
                    'Provide User Id And Password
                    crbulkForm3A.DataSourceConnections.Item(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                    crbulkForm3A.DataSourceConnections.Item(0).SetLogon(DecryptString(strUserID), DecryptString(strServerPassword))
            End Select

            'Parameter Declaration
            Dim paramFields As ParameterValues
            Dim paramField As ParameterFieldDefinition
            Dim paramDiscreteValue As ParameterDiscreteValue
            'Parameter Values Intialization
            paramFields = New ParameterValues
            paramDiscreteValue = New ParameterDiscreteValue
            'Set Report Parameters
            'Set Parameters for Company Name
            paramDiscreteValue.Value = intDeductorAssesseeNo.ToString
            'Parameter Field Intialization
            paramField = crbulkForm3A.DataDefinition.ParameterFields.Item("intDeductorAssesseeNo")
            ' New values only take effect after ApplyCurrentValues. The parameter names must match
            ' those defined in the report.
            paramFields = paramField.CurrentValues
            paramFields.Add(paramDiscreteValue)
            paramField.ApplyCurrentValues(paramFields)

            'Set Parameters for Financila Year
            paramDiscreteValue.Value = Trim(Strings.Left(cboFinancialYear.Text, 4))
            paramField = crbulkForm3A.DataDefinition.ParameterFields.Item("strFinancialYear")
            paramFields = paramField.CurrentValues
            paramFields.Add(paramDiscreteValue)
            paramField.ApplyCurrentValues(paramFields)

            ' These are the same registry keys and the same millimetre-to-twip scaling as the
            ' single preview, so one setting controls both layouts.
            mg.topMargin = CInt(Val((RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Annual Return 2 Top Margin"))) * 56.7)
            mg.leftMargin = CInt(Val((RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "Annual Return 2 Left Margin"))) * 56.7)

            'Assign Margin
            crbulkForm3A.PrintOptions.ApplyPageMargins(mg)

            'Assign Report Object
            frmPreview.crsReportViewer.ReportSource = crbulkForm3A
            ' The window title is built from the deductor name in upper case and the selected
            ' year.
            frmPreview.Text = "Form No. 3 A Details For - " & UCase(strDeductorName) & " For AY :" & cboFinancialYear.Text
            'Show Preview
            frmPreview.Show()

        Catch ex As Exception
            LogError(ex.Message, "cmdBulkPrint_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Close & Delete Button mouse hover and mouse leave for background color change"

    ''' <summary>
    ''' Hover colours are applied only when the colour theme is enabled. The same rule holds for
    ''' every button below.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnClose)
        End If
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnClose)
        End If
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnDelete)
        End If
    End Sub

    Private Sub btnDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnDelete)
        End If
    End Sub

#End Region

#Region "Fill From Payment Details mouse hover and mouse leave for background color change"

    Private Sub btnFillFromPaymentDetails_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFromPaymentDetails.MouseHover
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnFillFromPaymentDetails)
        End If
    End Sub

    Private Sub btnFillFromPaymentDetails_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFromPaymentDetails.MouseLeave
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnFillFromPaymentDetails)
        End If
    End Sub

#End Region

#Region "Preview mouse hover and mouse leave for background color change"

    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnPreview)
        End If
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnPreview)
        End If
    End Sub

#End Region

#Region "Print mouse hover and mouse leave for background color change"

    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnPrint)
        End If
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnPrint)
        End If
    End Sub


#End Region

#Region "Save mouse hover and mouse leave for background color change"

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSave)
        End If
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSave)
        End If
    End Sub

#End Region

#Region "Bulk Print mouse hover and mouse leave for background color change"

    Private Sub cmdBulkPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBulkPrint.MouseHover
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cmdBulkPrint)
        End If
    End Sub

    Private Sub cmdBulkPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBulkPrint.MouseLeave
        'Call for background color change
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cmdBulkPrint)
        End If

    End Sub

#End Region

#Region " Show Calculator "
    Private Sub mnuCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalculator.Click

        Try
            ' Call Windows Calculator
            Shell("C:\WINDOWS\system32\calc.exe", AppWinStyle.NormalFocus, False)
        Catch ex As Exception
            LogError(ex.Message, "mnuCalculator_Click", True)
        End Try

    End Sub
#End Region

#Region "Set Currency Period Based on Financial Year"
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        If cboFinancialYear.Text = Nothing Then Exit Sub
        ' The masks take ddMMyyyy. The start year is the first four characters and the end year
        ' the last four, so "2015-2016" gives 01042015 and 31032016, an April to March year.
        mskCurrencyPeriodFrom.Text = "0104" & Strings.Left(cboFinancialYear.Text, 4)
        mskCurrncyPeriodTo.Text = "3103" & Strings.Right(cboFinancialYear.Text, 4)
        lblYearRange.Text = Strings.Left(cboFinancialYear.Text, 4) & " - " & Strings.Right(cboFinancialYear.Text, 4)
        ' Changing the year reloads the current employee so the grid shows that year's rows.
        cboEmployeeList_SelectedValueChanged(sender, e)
    End Sub
#End Region

#Region "State and Region Office"
    Private Sub cboState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboState.SelectedIndexChanged
        ' The state's branches and PF codes, as the other PF forms fill them.
        FillPFStateBranchesAndCodes(cboState, Nothing, txtCodeNo, txtGroupCode, "frmAnnualReturn2")
    End Sub

    Private Sub cboRegionOffice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRegionOffice.SelectedIndexChanged
        ' The return file's name begins with the region and office codes of the office chosen from
        ' RegionCode.xml.
        Dim drvRegion As DataRowView = TryCast(cboRegionOffice.SelectedItem, DataRowView)
        If drvRegion Is Nothing Then Exit Sub
        If drvRegion.Row.Table.Columns.Contains("RegionCode") Then lblRegionCode.Text = drvRegion("RegionCode").ToString
        If drvRegion.Row.Table.Columns.Contains("OfficeCode") Then lblOfficeCode.Text = drvRegion("OfficeCode").ToString
    End Sub
#End Region

#Region "Fill Form Details According Selected Combobox"
    Private Sub cboEmployeeList_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployeeList.SelectedValueChanged
        'This Area is Used to Fill The Details of a Particular Employee Who is Selected
        'On Changing The Name Selected From The List
        ad = Nothing
        adBasicInfo = Nothing
        dsBasicInfo = Nothing
        dsAnuualReturn.Clear()
        dsBasicInfo = New DataSet
        dsBasicInfo.Clear()

        ' The old datasets are dropped before this check, so an unselected employee, or a change
        ' during form load, still leaves no stale data behind.
        If cboEmployeeList.SelectedIndex = -1 Or blnFOrmLoadInprogress = True Then Exit Sub

        'First Clear the Form
        ClearFormAnnualReturn()

        ' The statutory rate is always shown as 12% for every employee.
        txtStatutoryRate.Text = "12%"
        ' A DBNull in the employee row becomes an empty string, so the text boxes never receive
        ' DBNull.
        txtFatherName.Text = CType(IIf(IsDBNull(cboEmployeeList.Items(cboEmployeeList.SelectedIndex).Item("FatherName")) = True, "", cboEmployeeList.Items(cboEmployeeList.SelectedIndex).Item("FatherName")), String)
        txtAccountNo.Text = CType(IIf(IsDBNull(cboEmployeeList.Items(cboEmployeeList.SelectedIndex).Item("PFAccountNO")) = True, "", cboEmployeeList.Items(cboEmployeeList.SelectedIndex).Item("PFAccountNo")), String)
        ' txtAcN and txtAccountNo are both filled from the same PF account number.
        txtAcN.Text = CType(IIf(IsDBNull(cboEmployeeList.Items(cboEmployeeList.SelectedIndex).Item("PFAccountNO")) = True, "", cboEmployeeList.Items(cboEmployeeList.SelectedIndex).Item("PFAccountNo")), String)

        ' This runs after the form is cleared and the employee fields are set, so saved values
        ' replace these defaults.
        LoadAnnualReturn2()

    End Sub
#End Region

#Region "Key Press & Validating Events To Validate The Director Details As soon as File Is Dirty"
    ''' <summary>
    ''' One handler serves all header text boxes, so any of them marks the form changed.
    ''' </summary>
    Private Sub txtAccountNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccountNo.TextChanged, txtAcN.TextChanged, txtFatherName.TextChanged, txtStatutoryRate.TextChanged, txtCertifiedRs.TextChanged, txtVoluntaryRate.TextChanged, txtEsttAddr1.TextChanged, txtEsttAddr2.TextChanged, txtEstablishmentName.TextChanged, mskReasonForLeaving.TextChanged
        blnFormChanged = True
    End Sub
#End Region

#Region "Date Related Operation"

#Region "Validate Date"
    ''' <summary>
    ''' Each keystroke in a date mask goes through GetCustomDate.
    ''' </summary>
    Private Sub mskCurrencyPeriodFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskCurrencyPeriodFrom.KeyPress
        GetCustomDate(mskCurrencyPeriodFrom, e.KeyChar)
    End Sub

    Private Sub mskCurrncyPeriodTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskCurrncyPeriodTo.KeyPress
        GetCustomDate(mskCurrncyPeriodTo, e.KeyChar)
    End Sub

    Private Sub mskLeavingDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskLeavingDate.KeyPress
        GetCustomDate(mskLeavingDate, e.KeyChar)
    End Sub

    Private Sub mskVerificationDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskVerificationDate.KeyPress
        GetCustomDate(mskVerificationDate, e.KeyChar)
    End Sub

#End Region

#End Region


    Private Sub ExportSheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportSheetToolStripMenuItem.Click
        ExportoExcel(sprContribution)
    End Sub
End Class
