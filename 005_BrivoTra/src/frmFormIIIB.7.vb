' Fills an Excel return template from this form's fields and grids, and keeps the already-paid box
' in step with the challan grid. The export copies a template, chosen by the financial-year text,
' from the Template folder into the startup folder. It opens that copy in a visible Excel instance
' and writes header details, six computation rows, adjustment amounts, verification details and
' one row per challan into the second sheet. The challan amount column is read both by the export
' and by the cell-change handler, which rebuilds the paid total whenever that column is edited.
Imports System.Math
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Outlook
Imports System.Windows.Forms.Application
Imports TaxProUtility
Imports TaxPro.EnterPrize.Modules
Imports TaxPro.EnterPrize.TaxProConstants
Imports tallymgmt
Imports TeamNet.Data.FileExport
Imports EASendMail
Imports bsobject
Imports osamodule
Imports TaxProUpdate
Imports TaxPro.EnterPrize.ClassCustomerWiseConfiguration
Imports TaxPro.EnterPrize

Partial Public Class frmFormIIIB
    Inherits System.Windows.Forms.Form

    Private Sub PopulatePTReturnUptoFY20222023()
        ' With On Error GoTo, a failing statement stops the export and the error is shown. A
        ' missing template, or a date box without two "/" characters, is reported rather
        ' than leaving cells blank.
        On Error GoTo ErrHandler
        Dim SourcePath As String = System.Windows.Forms.Application.StartupPath & "\Template"
        Dim StartPath As String = System.Windows.Forms.Application.StartupPath
        ' The string comparison works as a year test only while the text keeps the "yyyy-yyyy"
        ' form. For example, "2024-2025" picks the .xlsb template and "2022-2023" picks the .xls
        ' one.
        If String.Compare(cboFY.Text, "2023-2024") >= 0 Then
            CopyDirectory(SourcePath, StartPath, "FORM-IIIB-V-1.0.004.xlsb")
        Else
            CopyDirectory(SourcePath, StartPath, "FORM-IIIBNew.xls")
        End If

        Dim str As String

        Dim appExcel As New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim oBooks As Microsoft.Office.Interop.Excel.Workbooks
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook

        ' This repeats the year test above so that the opened path matches the copied file.
        ' Changing one test without the other would open a stale or absent workbook.
        If String.Compare(cboFY.Text, "2023-2024") >= 0 Then
            str = System.Windows.Forms.Application.StartupPath & "\" & "FORM-IIIB-V-1.0.004.xlsb"
        Else
            str = System.Windows.Forms.Application.StartupPath & "\" & "FORM-IIIBNew.xls"
        End If

        ' The workbook is left open and visible in Excel. Nothing here saves or closes it.
        oBook = appExcel.Workbooks.Open(str)
        appExcel.Visible = True
        oBook.Activate()

        Dim appWorkSheet As Excel.Worksheet

        ' Excel sheet indexes start at 1, so this is the second sheet by position. Reordering the
        ' template's sheets would send every value below to the wrong place.
        appWorkSheet = appExcel.Sheets(2)
        ' Only the first 11 characters are written. Shorter text passes through unchanged.
        appWorkSheet.Cells(5, 14).Value2 = Strings.Left(txtTIN.Text, 11)
        appWorkSheet.Cells(5, 29).Value2 = cboFirstReturn.Text
        appWorkSheet.Cells(6, 14).Value2 = Strings.Left(txtMVATTIN.Text, 11)
        appWorkSheet.Cells(6, 29).Value2 = cboFirstReturn.Text
        appWorkSheet.Cells(11, 14).Value2 = cboLocPTtaxOff.Text
        appWorkSheet.Cells(11, 24).Value2 = txtEmployerEmail.Text
        appWorkSheet.Cells(12, 14).Value2 = txtEmployerTelephone.Text
        appWorkSheet.Cells(13, 16).Value2 = cboPeriodicity.Text
        Dim abc() As String
        ' The text is expected as day/month/year. For example, "01/04/2023" splits into "01", "04"
        ' and "2023", and Strings.Right then writes "23" as the year.
        abc = mskPeriodFrom.Text.Split("/"c)


        Dim abc1() As String
        abc1 = mskPeriodTo.Text.Split("/"c)

        appWorkSheet.Cells(15, 14).Value2 = abc(0)
        appWorkSheet.Cells(15, 16).Value2 = abc(1)
        appWorkSheet.Cells(15, 18).Value2 = Strings.Right(abc(2), 2)
        appWorkSheet.Cells(15, 24).Value2 = abc1(0)
        appWorkSheet.Cells(15, 26).Value2 = abc1(1)
        appWorkSheet.Cells(15, 28).Value2 = Strings.Right(abc1(2), 2)
        Dim n As Integer

        ' Grid rows 0 to 3 land on sheet rows 21 to 24. Rows 4 and 5 take the extra +1 and land on
        ' rows 26 and 27, so sheet row 25 is never written. Grid columns 2 to 13 map onto sheet
        ' columns 9, 11, 13, 15, 17, 18, 19 and 21 to 25.
        n = 21
        For i As Integer = 0 To 5
            If i < 4 Then
                appWorkSheet.Cells(n + i, 9).Value2 = sprComputation_Sheet1.Cells(i, 2).Text
                appWorkSheet.Cells(n + i, 11).Value2 = sprComputation_Sheet1.Cells(i, 3).Text
                appWorkSheet.Cells(n + i, 13).Value2 = sprComputation_Sheet1.Cells(i, 4).Text
                appWorkSheet.Cells(n + i, 15).Value2 = sprComputation_Sheet1.Cells(i, 5).Text
                appWorkSheet.Cells(n + i, 17).Value2 = sprComputation_Sheet1.Cells(i, 6).Text
                appWorkSheet.Cells(n + i, 18).Value2 = sprComputation_Sheet1.Cells(i, 7).Text
                appWorkSheet.Cells(n + i, 19).Value2 = sprComputation_Sheet1.Cells(i, 8).Text
                appWorkSheet.Cells(n + i, 21).Value2 = sprComputation_Sheet1.Cells(i, 9).Text
                appWorkSheet.Cells(n + i, 22).Value2 = sprComputation_Sheet1.Cells(i, 10).Text
                appWorkSheet.Cells(n + i, 23).Value2 = sprComputation_Sheet1.Cells(i, 11).Text
                appWorkSheet.Cells(n + i, 24).Value2 = sprComputation_Sheet1.Cells(i, 12).Text
                appWorkSheet.Cells(n + i, 25).Value2 = sprComputation_Sheet1.Cells(i, 13).Text
            Else
                appWorkSheet.Cells(n + i + 1, 9).Value2 = sprComputation_Sheet1.Cells(i, 2).Text
                appWorkSheet.Cells(n + i + 1, 11).Value2 = sprComputation_Sheet1.Cells(i, 3).Text
                appWorkSheet.Cells(n + i + 1, 13).Value2 = sprComputation_Sheet1.Cells(i, 4).Text
                appWorkSheet.Cells(n + i + 1, 15).Value2 = sprComputation_Sheet1.Cells(i, 5).Text
                appWorkSheet.Cells(n + i + 1, 17).Value2 = sprComputation_Sheet1.Cells(i, 6).Text
                appWorkSheet.Cells(n + i + 1, 18).Value2 = sprComputation_Sheet1.Cells(i, 7).Text
                appWorkSheet.Cells(n + i + 1, 19).Value2 = sprComputation_Sheet1.Cells(i, 8).Text
                appWorkSheet.Cells(n + i + 1, 21).Value2 = sprComputation_Sheet1.Cells(i, 9).Text
                appWorkSheet.Cells(n + i + 1, 22).Value2 = sprComputation_Sheet1.Cells(i, 10).Text
                appWorkSheet.Cells(n + i + 1, 23).Value2 = sprComputation_Sheet1.Cells(i, 11).Text
                appWorkSheet.Cells(n + i + 1, 24).Value2 = sprComputation_Sheet1.Cells(i, 12).Text
                appWorkSheet.Cells(n + i + 1, 25).Value2 = sprComputation_Sheet1.Cells(i, 13).Text
            End If

        Next

        ' The adjustment amounts go into column 24, rows 29 to 33, as the text shown in the boxes.
        appWorkSheet.Cells(29, 24).Value2 = txtDifferencePaid.Text
        appWorkSheet.Cells(30, 24).Value2 = txtInterestAmount.Text
        appWorkSheet.Cells(31, 24).Value2 = txtPenalty.Text
        appWorkSheet.Cells(32, 24).Value2 = txtLateFee.Text
        appWorkSheet.Cells(33, 24).Value2 = txtExcessPaid.Text

        Dim abc2() As String
        ' The verification date is split the same way as the period dates, with the year cut to
        ' two digits.
        abc2 = mskDate.Text.Split("/"c)

        appWorkSheet.Cells(63, 9).Value2 = abc2(0)
        appWorkSheet.Cells(63, 13).Value2 = abc2(1)
        appWorkSheet.Cells(63, 17).Value2 = Strings.Right(abc2(2), 2)
        appWorkSheet.Cells(63, 21).Value2 = txtPlace.Text

        appWorkSheet.Cells(64, 10).Value2 = txtVerName.Text
        appWorkSheet.Cells(65, 10).Value2 = txtDesignation.Text
        ' The email is read from the frmOrganisationIndex form rather than from this form.
        appWorkSheet.Cells(66, 10).Value2 = frmOrganisationIndex.txtEmail.Text
        Dim TotalValue As Double
        TotalValue = 0

        ' Challan rows start at sheet row 39, one sheet row per non-empty grid row. With no
        ' non-empty rows, nothing is written.
        For iCnt10 As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            appWorkSheet.Cells(39 + iCnt10, 2).Value2 = sprChallan_Sheet1.Cells(iCnt10, 0).Text

            appWorkSheet.Cells(39 + iCnt10, 7).Value2 = sprChallan_Sheet1.Cells(iCnt10, 1).Text

            ' Val gives 0 for text that does not start with a number, so such rows add nothing to
            ' the sum.
            TotalValue = Val(sprChallan_Sheet1.Cells(iCnt10, 1).Text) + TotalValue
            ' A date cell that does not parse is skipped, leaving the template cell as it was. A
            ' parsed date such as 5 April 2023 is written as "05/04/23".
            If IsDate(sprChallan_Sheet1.Cells(iCnt10, 2).Text) Then

                appWorkSheet.Cells(39 + iCnt10, 15).Value2 = CDate(sprChallan_Sheet1.Cells(iCnt10, 2).Text).ToString("dd/MM/yy")

            End If

            appWorkSheet.Cells(39 + iCnt10, 20).Value2 = sprChallan_Sheet1.Cells(iCnt10, 3).Text

            appWorkSheet.Cells(39 + iCnt10, 25).Value2 = sprChallan_Sheet1.Cells(iCnt10, 4).Text

        Next
        Exit Sub
ErrHandler:
        System.Windows.Forms.MessageBox.Show(Err.Description)
    End Sub

    Private Sub sprChallan_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprChallan_Sheet1.CellChanged
        ' Row or column -1 refers to a header rather than a data cell, so it is ignored.
        If e.Row = -1 Or e.Column = -1 Then Exit Sub
        ' Only edits to the amount column rebuild the total. The box is cleared first, and Val("")
        ' is 0, so summing starts from zero. For example, amounts 1000 and 250.5 leave "1250.5".
        If e.Column = 1 Then
            txtAmtAlreadyPaid.Text = ""
            For iCnt As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                txtAmtAlreadyPaid.Text = Val(txtAmtAlreadyPaid.Text) + Val(sprChallan_Sheet1.Cells(iCnt, 1).Value)
            Next
        End If

    End Sub
End Class
