' Builds the printouts and an Excel export for a profession tax form, and gives its buttons and
' grids their hover and key behaviour. Both print buttons follow one path: a payroll and trial
' gate, a new report object filled by a Populate routine, then a preview window. btnValidate
' copies an Excel template into the startup folder and opens it visibly. It then writes this
' form's fields, frmOrganisationIndex details, the monthly employee grid and the challan rows into
' fixed cells of the second sheet, and ends with the challan total in words.
Imports Microsoft.Office.Interop
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Partial Public Class frmFormProfessionTaxNew
    Inherits System.Windows.Forms.Form


    Private Sub butPrint1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrint1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Printing is refused only when the payroll module flag is off and the trial has
            ' expired together. The Exit Sub still runs the Finally block, so the cursor is reset
            ' on this path too.
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact Contoso Software.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim frpPrint As New frmRepPreview
            Me.Cursor = Cursors.WaitCursor
            ' The report field is cleared and recreated on each click, so every preview is filled
            ' from scratch instead of reusing one from an earlier print.
            crFormProfession = Nothing
            crFormProfession = New FormProfessionTax
            Call PopulateFormProfessionTax()
            ' The print-form marker is set before Show, so it already holds this form's value when
            ' the preview window opens.
            bytePrintForm = Print_Forms.Form_Prffissional_Tax
            frpPrint.Show()
        Catch ex As Exception
            ' Errors are logged under the handler name, and Finally restores the default cursor
            ' after both success and failure.
            LogError(ex.Message, "butPrint1_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each hover and leave pair below changes a button's look only while blnApplyColorTheme is
    ''' True. The styling routines on frmAttaindenceRegForm are handed the button itself.
    ''' </summary>
    Private Sub butSave1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSave1.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butSave1)
        End If
    End Sub

    Private Sub butSave1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSave1.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butSave1)
        End If
    End Sub

    Private Sub butPreview1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPreview1.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butPreview1)
        End If
    End Sub

    Private Sub butPreview1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPreview1.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butPreview1)
        End If
    End Sub

    Private Sub butPrint1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPrint1.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butPrint1)
        End If
    End Sub

    Private Sub butPrint1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPrint1.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butPrint1)
        End If
    End Sub

    Private Sub butClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butClose)
        End If
    End Sub

    Private Sub butClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butClose)
        End If
    End Sub

    Private Sub butDelete1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butDelete1.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(butDelete1)
        End If
    End Sub

    Private Sub butDelete1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butDelete1.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(butDelete1)
        End If
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        ' A SelectedIndex of -1 means no branch is selected, so the month handler is not run for a
        ' cleared list.
        If cboBranch.SelectedIndex <> -1 Then
            ' The month-change handler is rerun with the same sender and arguments, so a branch
            ' change takes the same path as a month change.
            cboMonths_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub sprEmployeeMonthly_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprEmployeeMonthly.KeyDown
        ' Any error raised by the search call is skipped, so a key press never shows an error
        ' here.
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                Call TPFormMain.SearchInSpreadSheet(sprEmployeeMonthly, Keys.F)
            End If
        End If
        ' This check ignores modifiers, so N continues the search both with and without Ctrl,
        ' while F needs Ctrl.
        If e.KeyCode = Keys.N Then
            Call TPFormMain.SearchInSpreadSheet(sprEmployeeMonthly, Keys.N)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same key routing as the monthly grid, applied to the taxes grid.
    ''' </summary>
    Private Sub sprTaxesOnEmployments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprTaxesOnEmployments.KeyDown
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                Call TPFormMain.SearchInSpreadSheet(sprTaxesOnEmployments, Keys.F)
            End If
        End If
        If e.KeyCode = Keys.N Then
            Call TPFormMain.SearchInSpreadSheet(sprTaxesOnEmployments, Keys.N)
        End If
    End Sub

    ''' <summary>
    ''' Copies one file, not a folder. Each folder is joined to the same file name with a backslash,
    ''' and a copy error goes up to the caller.
    ''' </summary>
    Public Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, ByVal strFileName As String)
        ''Purpose : copies strFileName from SourcePath to DestPath
        FileCopy(SourcePath + "\" + strFileName, DestPath + "\" + strFileName)
    End Sub

    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click

        Dim sourceDir As String
        sourceDir = Application.StartupPath & "\" & "Template"
        ' The constant starts with a backslash so it can be added directly after StartupPath.
        Const cst_ExcelFilename As String = "\FORM-IIIB.xls"
        Try
            ' The template is copied over the working file in the startup folder each time, so
            ' every run starts from an unfilled sheet. A copy error is logged below.
            CopyDirectory(sourceDir, Application.StartupPath, "FORM-IIIB.xls")
            ' Excel is started, made visible and left open. The handler never closes the workbook
            ' or quits Excel, so the user sees the filled form.
            Dim excelApp As New Excel.Application
            Dim strExpFileName As String = Application.StartupPath & cst_ExcelFilename
            Dim xlWorkBook As Excel.Workbook = excelApp.Workbooks.Open(strExpFileName)
            excelApp.Visible = True
            xlWorkBook.Activate()
            ' Sheets uses a 1-based index, so this is the second sheet. Every write below targets
            ' it, and Cells(row, column) is also 1-based.
            Dim workSheet As Excel.Worksheet = CType(excelApp.Sheets(2), Excel.Worksheet)
            ' Left keeps at most 11 characters, and shorter text is written as it is.
            CType(workSheet.Cells(5, 14), Excel.Range).Value2 = Microsoft.VisualBasic.Left(txtProfessionTaxRegCertfctNo.Text, 11)
            CType(workSheet.Cells(6, 14), Excel.Range).Value2 = Microsoft.VisualBasic.Left(txtTIN.Text, 11)
            CType(workSheet.Cells(7, 14), Excel.Range).Value2 = txtName.Text

            Try

                Dim Add1() As String = txtAddress1.Text.Split(CChar(","))
                Dim Add2() As String = txtAddress2.Text.Split(CChar(","))
                CType(workSheet.Cells(8, 12), Excel.Range).Value2 = Add1(0)
                CType(workSheet.Cells(8, 24), Excel.Range).Value2 = Add1(1)
                CType(workSheet.Cells(9, 12), Excel.Range).Value2 = Add1(2)
                CType(workSheet.Cells(9, 24), Excel.Range).Value2 = Add1(3)

            Catch ex As Exception

            End Try


            ' City, district, PIN, email and phone come from the controls on frmOrganisationIndex,
            ' so that form's current text is what gets written.
            CType(workSheet.Cells(10, 12), Excel.Range).Value2 = frmOrganisationIndex.cboCity.Text
            CType(workSheet.Cells(10, 18), Excel.Range).Value2 = frmOrganisationIndex.txtDistrict.Text
            CType(workSheet.Cells(10, 24), Excel.Range).Value2 = frmOrganisationIndex.txtPIN.Text
            CType(workSheet.Cells(11, 24), Excel.Range).Value2 = frmOrganisationIndex.txtEmail.Text
            CType(workSheet.Cells(12, 14), Excel.Range).Value2 = frmOrganisationIndex.txtPhone.Text

            CType(workSheet.Cells(13, 16), Excel.Range).Value2 = "M"

            ' Dates are split on "/" by position: part 0, part 1, then the last two characters of
            ' part 2. Text with fewer than two slashes throws, and the outer Catch stops the fill
            ' there.
            Dim Datefrom() As String = tpdtPeriodFrom.Text.Split(CChar("/"))
            Dim Dateto() As String = tpdtDatedto.Text.Split(CChar("/"))

            CType(workSheet.Cells(15, 14), Excel.Range).Value2 = Datefrom(0)
            CType(workSheet.Cells(15, 16), Excel.Range).Value2 = Datefrom(1)
            CType(workSheet.Cells(15, 18), Excel.Range).Value2 = Microsoft.VisualBasic.Right(Datefrom(2), 2)
            CType(workSheet.Cells(15, 24), Excel.Range).Value2 = Dateto(0)
            CType(workSheet.Cells(15, 26), Excel.Range).Value2 = Dateto(1)
            CType(workSheet.Cells(15, 28), Excel.Range).Value2 = Microsoft.VisualBasic.Right(Dateto(2), 2)

            Dim intRowCl As Integer


            ' Transposes the grid: grid column c (0 to 4) becomes worksheet row 21+c, and grid
            ' rows go to fixed columns, with row 11 written first to column 9. For example, grid
            ' cell (3, 2) lands in worksheet row 23, column 17.
            For intRowCl = 0 To 4
                CType(workSheet.Cells(21 + intRowCl, 9), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(11, intRowCl).Text
                CType(workSheet.Cells(21 + intRowCl, 11), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(0, intRowCl).Text
                CType(workSheet.Cells(21 + intRowCl, 13), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(1, intRowCl).Text
                CType(workSheet.Cells(21 + intRowCl, 15), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(2, intRowCl).Text
                CType(workSheet.Cells(21 + intRowCl, 17), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(3, intRowCl).Text
                CType(workSheet.Cells(21 + intRowCl, 18), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(4, intRowCl).Text
                CType(workSheet.Cells(21 + intRowCl, 19), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(5, intRowCl).Text
                CType(workSheet.Cells(21 + intRowCl, 21), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(6, intRowCl).Text
                CType(workSheet.Cells(21 + intRowCl, 22), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(7, intRowCl).Text
                CType(workSheet.Cells(21 + intRowCl, 23), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(8, intRowCl).Text
                CType(workSheet.Cells(21 + intRowCl, 24), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(9, intRowCl).Text
                CType(workSheet.Cells(21 + intRowCl, 25), Excel.Range).Value2 = sprEmployeeMonthly_Sheet1.Cells(10, intRowCl).Text

            Next


            Dim strday() As String
            ' Split in the same way as the period dates, to fill the signature row 61.
            strday = tpdtDate.Text.Split(CChar("/"))


            CType(workSheet.Cells(61, 9), Excel.Range).Value2 = strday(0)
            CType(workSheet.Cells(61, 13), Excel.Range).Value2 = strday(1)
            CType(workSheet.Cells(61, 17), Excel.Range).Value2 = Microsoft.VisualBasic.Right(strday(2), 2)
            CType(workSheet.Cells(61, 21), Excel.Range).Value2 = TxtProfessionPlace.Text
            CType(workSheet.Cells(62, 10), Excel.Range).Value2 = frmOrganisationIndex.txtFatherName.Text

            CType(workSheet.Cells(63, 10), Excel.Range).Value2 = txtDesignation.Text
            CType(workSheet.Cells(64, 10), Excel.Range).Value2 = frmOrganisationIndex.txtEmail.Text

            ' Fills row 11, column 14, a cell skipped by the header block above.
            CType(workSheet.Cells(11, 14), Excel.Range).Value2 = CboLocPTtaxOff.Text

            Dim intRowCls As Integer
            Dim dblTotal As Double
            ' The running total starts at zero, so an empty challan grid writes no rows and
            ' converts 0 to words.
            dblTotal = 0

            ' Challan row i goes to worksheet row 34+i. Column 0 goes to sheet column 2, the
            ' amount to 7, the date to 15, and columns 3 and 4 to 20 and 25.
            For intRowCls = 0 To sprChallandet_Sheet1.NonEmptyRowCount - 1


                CType(workSheet.Cells(34 + intRowCls, 2), Excel.Range).Value2 = sprChallandet_Sheet1.Cells(intRowCls, 0).Text

                CType(workSheet.Cells(34 + intRowCls, 7), Excel.Range).Value2 = sprChallandet_Sheet1.Cells(intRowCls, 1).Text

                ' Val reads the leading number and gives 0 for text that is not numeric, so a bad
                ' amount adds nothing instead of throwing. For example, "1500" and "250.5" total
                ' 1750.5.
                dblTotal = Microsoft.VisualBasic.Val(sprChallandet_Sheet1.Cells(intRowCls, 1).Text) + dblTotal

                ' CDate needs real date text in column 2. An empty or unparseable cell throws, the
                ' outer Catch logs the error and ends the fill, and later challan rows and the
                ' total in words stay blank.
                CType(workSheet.Cells(34 + intRowCls, 15), Excel.Range).Value2 = Format(CDate(sprChallandet_Sheet1.Cells(intRowCls, 2).Text), "dd/MM/yy")

                CType(workSheet.Cells(34 + intRowCls, 20), Excel.Range).Value2 = sprChallandet_Sheet1.Cells(intRowCls, 3).Text
                CType(workSheet.Cells(34 + intRowCls, 25), Excel.Range).Value2 = sprChallandet_Sheet1.Cells(intRowCls, 4).Text

            Next

            ' CLng rounds half to even, so a total of 1750.5 becomes 1750 before it is converted
            ' to words.
            CType(workSheet.Cells(47, 7), Excel.Range).Value2 = AmtToWords(CLng(dblTotal))
        Catch ex As Exception
            LogError(ex.Message, "btnValidate_Click", True)
        End Try

    End Sub

    Private Sub sprChallandet_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallandet.EditChange
        ' Set on every edit keystroke in the challan grid. Nothing in this handler resets it.
        blnbankdetails = True
    End Sub

    Private Sub butMTR6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butMTR6.Click
        ' Errors jump to L1, which logs them and resumes at L0 to leave.
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        ' Same payroll and trial gate as butPrint1_Click.
        If blnPayRollModule = False And TrialVersionExpired = True Then
            MsgBox("Trail Version of Payroll Module is Expired.Contact Contoso Software.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim frpPrint As New frmRepPreview
        Me.Cursor = Cursors.WaitCursor
        ' The challan report is recreated on each click, as in butPrint1_Click.
        crChallanMTR6 = Nothing
        crChallanMTR6 = New ChalanMTR1
        Call PopulateChalanMTR1()

        ' The margins are read from the report, changed, then applied back, and only the
        ' ApplyPageMargins call puts them into effect. Crystal margins are in twips, so 284 is
        ' about 0.5 cm.
        Dim oPgMgn As New CrystalDecisions.Shared.PageMargins
        oPgMgn = crChallanMTR6.PrintOptions.PageMargins
        oPgMgn.topMargin = 284
        oPgMgn.leftMargin = 284
        crChallanMTR6.PrintOptions.ApplyPageMargins(oPgMgn)


        ' Unlike butPrint1_Click, the report is attached to the viewer here before Show.
        frpPrint.crsReportViewer.ReportSource = crChallanMTR6
        frpPrint.Show()


L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmFormProfessionTaxNew - butPrint1_Click", True)
        ' Resume clears the error state before control goes to the single exit at L0.
        Resume L0
    End Sub
End Class
