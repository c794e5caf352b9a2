' Handles the profession tax form's print buttons, keyboard search in its two spreadsheets, button
' hover styling and the Excel export of the return. The profession tax print button fills a report
' object kept in a shared field through a populate routine, records which form to print in
' bytePrintForm and hands over to frmPrint, while the challan button builds and previews its own
' report directly. The Excel export copies a template workbook next to the executable, opens it in
' a visible Excel instance and writes text from this form, the employee monthly grid, the challan
' grid and the organisation form into fixed cells of its second sheet. Both print paths stop first
' when the payroll module is off and the trial has expired.
Imports BrivoTra.TPFormMain
Imports Microsoft.Office.Interop

Partial Public Class frmFormProfessionTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a new report object in crFormProfession, fills it through PopulateFormProfessionTax,
    ''' records the form kind in bytePrintForm and opens frmPrint, which is left to read those
    ''' shared values. Both the Exit Sub after the trial check and the normal Exit Sub pass through
    ''' Finally, so the wait cursor is cleared on every path.
    ''' </summary>
    Private Sub butPrint1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPrint1.Click
        Try
            Cursor = Cursors.WaitCursor
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact Northwind Traders.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim frmRepPreviewObj As New frmRepPreview

            Cursor = Cursors.WaitCursor
            crFormProfession = Nothing
            crFormProfession = New FormProfessionTax
            PopulateFormProfessionTax()
            bytePrintForm = Print_Forms.Form_Prffissional_Tax
            frmPrint.Show()
            Exit Sub
        Catch myerror As Exception
            Errors.LogError(myerror.Message, "butPrint1_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Each button's hover and leave events pass that button to the shared effect routines on
    ''' frmAttaindenceRegForm, and do nothing unless the colour theme flag is on.
    ''' </summary>
    Private Sub butSave1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSave1.MouseHover
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(butSave1)
    End Sub
    Private Sub butSave1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSave1.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(butSave1)
    End Sub
    Private Sub butPreview1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPreview1.MouseHover
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(butPreview1)
    End Sub
    Private Sub butPreview1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPreview1.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(butPreview1)
    End Sub
    Private Sub butPrint1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPrint1.MouseHover
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(butPrint1)
    End Sub
    Private Sub butPrint1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPrint1.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(butPrint1)
    End Sub
    Private Sub butClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.MouseHover
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(butClose)
    End Sub
    Private Sub butClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(butClose)
    End Sub
    Private Sub butDelete1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butDelete1.MouseHover
        If blnApplyColorTheme Then frmAttaindenceRegForm.BtnMouseoverEffect(butDelete1)
    End Sub
    Private Sub butDelete1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butDelete1.MouseLeave
        If blnApplyColorTheme Then frmAttaindenceRegForm.btmMouseLeaveEffect(butDelete1)
    End Sub
    ''' <summary>
    ''' A cleared selection (index -1) is ignored; any real branch choice reruns the month handler
    ''' with the same sender and arguments, so branch and month changes share one path.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        If cboBranch.SelectedIndex = -1 Then Exit Sub
        cboMonths_SelectedIndexChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Ctrl+F and N both call SearchInSpreadSheet with the key passed through; the N test sits
    ''' outside the Control check, so it fires on N with or without modifiers. On Error Resume Next
    ''' keeps a failing search from raising out of the key handler.
    ''' </summary>
    Private Sub sprEmployeeMonthly_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprEmployeeMonthly.KeyDown
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                SearchInSpreadSheet(sprEmployeeMonthly, (Keys.F))
            End If
        End If
        If e.KeyCode = Keys.N Then
            SearchInSpreadSheet(sprEmployeeMonthly, (Keys.N))
        End If
    End Sub
    ''' <summary>
    ''' Same key handling as the monthly grid, applied to the taxes grid.
    ''' </summary>
    Private Sub sprTaxesOnEmployments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprTaxesOnEmployments.KeyDown
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                SearchInSpreadSheet(sprTaxesOnEmployments, (Keys.F))
            End If
        End If
        If e.KeyCode = Keys.N Then
            SearchInSpreadSheet(sprTaxesOnEmployments, (Keys.N))
        End If
    End Sub

    ''' <summary>
    ''' Joins the same file name onto both folders with a backslash, so for source C:\App\Template,
    ''' destination C:\App and name F.xls it copies C:\App\Template\F.xls to C:\App\F.xls.
    ''' </summary>
    Public Sub CopyDirectory(SourcePath As String, DestPath As String, strFileName As String)
        FileCopy(SourcePath + "\" + strFileName, DestPath + "\" + strFileName)
    End Sub

    ''' <summary>
    ''' Overwrites FORM-IIIB.xls in the startup folder with a fresh copy of the template before each
    ''' fill. The copy runs inside the Try, so a failed copy is logged like other errors.
    ''' </summary>
    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click
        Try
            ' The template lives in a Template subfolder of the startup folder; the working copy
            ' sits directly in the startup folder and is the file opened below.
            Dim MetaDataDirectory As String = Application.StartupPath & "\Template"
            Dim DestMetaDataDirectory As String = Application.StartupPath
            CopyDirectory(MetaDataDirectory, DestMetaDataDirectory, "FORM-IIIB.xls")
            ' A new Excel instance is started and made visible; the workbook is left open for the
            ' user, and nothing here saves or closes it.
            Dim objExcel As New Excel.ApplicationClass
            Dim strFileName As String = Application.StartupPath & "\FORM-IIIB.xls"
            Dim Obj_WorkBook As Excel.Workbook = objExcel.Workbooks.Open(strFileName)
            objExcel.Visible = True
            Obj_WorkBook.Activate()

            ' Sheets(2) is the second sheet, as Excel collections count from 1; Cells takes row
            ' then column.
            Dim Obj_WorkSheet As Excel.Worksheet = objExcel.Sheets(2)

            ' Left keeps at most 11 characters, so a longer registration number or TIN is cut.
            Obj_WorkSheet.Cells(5, 14).Value2 = Microsoft.VisualBasic.Left(txtProfessionTaxRegCertfctNo.Text, 11)
            Obj_WorkSheet.Cells(6, 14).Value2 = Microsoft.VisualBasic.Left(txtTIN.Text, 11)
            Obj_WorkSheet.Cells(7, 14).Value2 = CStr(txtName.Text)

            Dim ArrstrAddr As String()

            Dim ArrstrAddr2 As String()
            ' Both addresses are split on commas, but only the first four parts of the first
            ' address are written. With fewer than four parts the out-of-range index is swallowed
            ' by this inner Catch, so "Road, Town" fills the first two cells and the export
            ' carries on. Parts keep any space that followed a comma.
            Try
                ArrstrAddr = txtAddress1.Text.Split(New Char() {","c})
                ArrstrAddr2 = txtAddress2.Text.Split(New Char() {","c})

                Obj_WorkSheet.Cells(8, 12).Value2 = CStr(ArrstrAddr(0))
                Obj_WorkSheet.Cells(8, 24).Value2 = CStr(ArrstrAddr(1))
                Obj_WorkSheet.Cells(9, 12).Value2 = CStr(ArrstrAddr(2))
                Obj_WorkSheet.Cells(9, 24).Value2 = CStr(ArrstrAddr(3))
            Catch ex As Exception

            End Try
            ' City, district, PIN, e-mail and phone are read from the controls of
            ' frmOrganisationIndex as they stand.
            Obj_WorkSheet.Cells(10, 12).Value2 = CStr(frmOrganisationIndex.cboCity.Text)
            Obj_WorkSheet.Cells(10, 18).Value2 = CStr(frmOrganisationIndex.txtDistrict.Text)
            Obj_WorkSheet.Cells(10, 24).Value2 = CStr(frmOrganisationIndex.txtPIN.Text)
            Obj_WorkSheet.Cells(11, 24).Value2 = CStr(frmOrganisationIndex.txtEmail.Text)
            Obj_WorkSheet.Cells(12, 14).Value2 = CStr(frmOrganisationIndex.txtPhone.Text)

            Obj_WorkSheet.Cells(13, 16).Value2 = CStr("M")
            Dim ArrStrPeriodFrom As String()
            Dim ArrStrPeriodTo As String()

            ' Both period dates are split on "/", the first two parts go to their own cells in the
            ' order the text shows, and the third is cut to its last two characters, so 2023
            ' becomes 23. A text with fewer than three parts throws out to the outer Catch.
            ArrStrPeriodFrom = tpdtPeriodFrom.Text.Split(New Char() {"/"c})
            ArrStrPeriodTo = tpdtDatedto.Text.Split(New Char() {"/"c})


            Obj_WorkSheet.Cells(15, 14).Value2 = CStr(ArrStrPeriodFrom(0))
            Obj_WorkSheet.Cells(15, 16).Value2 = CStr(ArrStrPeriodFrom(1))
            Obj_WorkSheet.Cells(15, 18).Value2 = CStr(Microsoft.VisualBasic.Right(ArrStrPeriodFrom(2), 2))

            Obj_WorkSheet.Cells(15, 24).Value2 = CStr(ArrStrPeriodTo(0))
            Obj_WorkSheet.Cells(15, 26).Value2 = CStr(ArrStrPeriodTo(1))
            Obj_WorkSheet.Cells(15, 28).Value2 = CStr(Microsoft.VisualBasic.Right(ArrStrPeriodTo(2), 2))

            ' The five grid columns 0 to 4 become sheet rows 21 to 25; each grid row maps to a
            ' fixed sheet column, with grid row 11 placed first in column 9.
            For I As Integer = 0 To 4
                Obj_WorkSheet.Cells(21 + I, 9).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(11, I).Text) 'Gross Amount
                Obj_WorkSheet.Cells(21 + I, 11).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(0, I).Text) 'No.of employees
                Obj_WorkSheet.Cells(21 + I, 13).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(1, I).Text) 'Taxable Amout
                Obj_WorkSheet.Cells(21 + I, 15).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(2, I).Text) 'Tax Amount
                Obj_WorkSheet.Cells(21 + I, 17).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(3, I).Text) 'No.of Employees
                Obj_WorkSheet.Cells(21 + I, 18).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(4, I).Text) 'Tax Amount
                Obj_WorkSheet.Cells(21 + I, 19).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(5, I).Text) 'No.of Employees
                Obj_WorkSheet.Cells(21 + I, 21).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(6, I).Text) 'Tax Amount
                Obj_WorkSheet.Cells(21 + I, 22).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(7, I).Text) 'No.of Employees
                Obj_WorkSheet.Cells(21 + I, 23).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(8, I).Text) 'Tax Amount
                Obj_WorkSheet.Cells(21 + I, 24).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(9, I).Text) 'No.of Employees
                Obj_WorkSheet.Cells(21 + I, 25).Value2 = CStr(sprEmployeeMonthly_Sheet1.Cells(10, I).Text) 'Tax Amount


            Next
            'Date and Place

            Dim ArrStrReturnDate As String()

            ' The return date is split and cut the same way as the period dates and written on row
            ' 61 beside the place.
            ArrStrReturnDate = tpdtDate.Text.Split(New Char() {"/"c})

            Obj_WorkSheet.Cells(61, 9).Value2 = CStr(ArrStrReturnDate(0))
            Obj_WorkSheet.Cells(61, 13).Value2 = CStr(ArrStrReturnDate(1))
            Obj_WorkSheet.Cells(61, 17).Value2 = CStr(Microsoft.VisualBasic.Right(ArrStrReturnDate(2), 2))
            Obj_WorkSheet.Cells(61, 21).Value2 = CStr(TxtProfessionPlace.Text)

            'Fathers Name and Designartion of Employee and Email
            Obj_WorkSheet.Cells(62, 10).Value2 = CStr(frmOrganisationIndex.txtFatherName.Text)
            Obj_WorkSheet.Cells(63, 10).Value2 = CStr(txtDesignation.Text)
            Obj_WorkSheet.Cells(64, 10).Value2 = CStr(frmOrganisationIndex.txtEmail.Text)

            ' Written after the signature block, into row 11 next to the e-mail in column 24.
            Obj_WorkSheet.Cells(11, 14).Value2 = CStr(CboLocPTtaxOff.Text)
            'Copied From Challan sheet
            Dim dblNetAmount As Double = 0
            ' One sheet row per non-empty challan grid row, starting at row 34. Val reads the
            ' leading number of each amount text and gives 0 when it starts with none, so amounts
            ' 1500 and 250.75 sum to 1750.75.
            For I As Integer = 0 To sprChallandet_Sheet1.NonEmptyRowCount - 1


                Obj_WorkSheet.Cells(34 + I, 2).Value2 = CStr(sprChallandet_Sheet1.Cells(I, 0).Text) 'Challan No
                Obj_WorkSheet.Cells(34 + I, 7).Value2 = CStr(sprChallandet_Sheet1.Cells(I, 1).Text) 'Amt
                dblNetAmount = Val(CStr(sprChallandet_Sheet1.Cells(I, 1).Text)) + dblNetAmount
                ' CDate throws on a blank or unparseable date. The outer Catch then ends the fill
                ' and logs the error, leaving a partly filled workbook open.
                Obj_WorkSheet.Cells(34 + I, 15).Value2 = CStr(Format(CDate(sprChallandet_Sheet1.Cells(I, 2).Text), "dd/MM/yy")) 'Dated
                Obj_WorkSheet.Cells(34 + I, 20).Value2 = CStr(sprChallandet_Sheet1.Cells(I, 3).Text) 'Bank 
                Obj_WorkSheet.Cells(34 + I, 25).Value2 = CStr(sprChallandet_Sheet1.Cells(I, 4).Text) 'Branch 

            Next
            ' CLng rounds the total to a whole number before AmtToWords, so 1750.75 is written as
            ' the words for 1751; exact halves round to the even neighbour.
            Obj_WorkSheet.Cells(47, 7).Value2 = AmtToWords(CLng(dblNetAmount))

        Catch myerror As Exception
            ' Any error outside the address block ends the fill here after logging, leaving Excel
            ' open with whatever was written so far.
            Errors.LogError(myerror.Message, "btnValidate_Click", True)
        End Try
    End Sub

    Private Sub sprChallandet_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallandet.EditChange
        ' Any edit in the challan grid sets blnbankdetails, whichever cell changed.
        blnbankdetails = True
    End Sub

    ''' <summary>
    ''' Builds a new challan report in crChallanMTR6, fills it through PopulateChalanMTR1, sets its
    ''' margins and shows it in a new preview window. Errors jump to L1 and are logged, and Resume
    ''' L0 clears the error state before leaving.
    ''' </summary>
    Private Sub butMTR6_Click(sender As Object, e As EventArgs) Handles butMTR6.Click
        On Error GoTo L1
        Cursor = Cursors.WaitCursor
        If blnPayRollModule = False And TrialVersionExpired = True Then
            MsgBox("Trail Version of Payroll Module is Expired.Contact Northwind Traders.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim frmRepPreviewObj As New frmRepPreview

        Cursor = Cursors.WaitCursor
        crChallanMTR6 = Nothing
        crChallanMTR6 = New ChalanMTR1
        PopulateChalanMTR1()
        ' PageMargins is a structure, so the copy read here takes effect only when handed back
        ' through ApplyPageMargins; right and bottom keep the report's own values. Crystal Reports
        ' measures margins in twips, so 284 is about 5 mm.
        Dim insPageMargins As CrystalDecisions.Shared.PageMargins = crChallanMTR6.PrintOptions.PageMargins
        insPageMargins.topMargin = 284
        insPageMargins.leftMargin = 284
        crChallanMTR6.PrintOptions.ApplyPageMargins(insPageMargins)
        frmRepPreviewObj.crsReportViewer.ReportSource = crChallanMTR6
        frmRepPreviewObj.Show()
L0:
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmFormProfessionTax - butPrint1_Click", True)
        Resume L0
    End Sub
End Class
