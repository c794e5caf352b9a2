' Fills a copy of the FORM-IIIB Excel template with values from this form's controls and two
' spreadsheet grids, then leaves the workbook open in a visible Excel window. Every value is
' written to a fixed cell on the first sheet. The order is header fields, the period label, the
' computation totals, payment amounts, signatory details and the challan rows. Nothing here saves
' or closes the workbook.
Imports Microsoft.Office.Interop

Partial Public Class frmFormIIIB
    Inherits System.Windows.Forms.Form

    Private Sub PopulatePTReturnFromFY20232024()

        ' Any failing statement stops the export and the error is reported to the user.
        On Error GoTo ExportError
        Dim sourcepath As String = Application.StartupPath & "\Template"
        Dim targetpath As String = Application.StartupPath
        Dim FILENAME As String = "FORM-IIIB-V-1.0.004.xlsb"
        CopyDirectory(sourcepath, targetpath, FILENAME)
        Dim strFile As String
        Dim oXLApp As New Excel.Application
        Dim oWKSht As Excel.Worksheet

        ' This path matches the target folder and file name given to CopyDirectory, so the copy is
        ' edited and the file in the Template folder is not.
        strFile = Application.StartupPath & "\FORM-IIIB-V-1.0.004.xlsb"
        Dim oWKBk As Excel.Workbook = oXLApp.Workbooks.Open(strFile)
        oXLApp.Visible = True
        oWKBk.Activate()


        oWKSht = oXLApp.Sheets(1)

        ' Strings.Left keeps at most 11 characters, and shorter text is written unchanged.
        oWKSht.Cells(5, 13) = Strings.Left(txtTIN.Text, 11)
        oWKSht.Cells(5, 28) = cboFirstReturn.Text

        oWKSht.Cells(7, 13) = Strings.Left(txtMVATTIN.Text, 11)
        oWKSht.Cells(6, 28) = cboFirstReturn.Text
        oWKSht.Cells(9, 13) = cboReturnType.Text
        oWKSht.Cells(10, 13) = cboFY.Text

        If cboPeriodicity.Text = "Yearly" Then
            oWKSht.Cells(10, 26) = cboFY.Text
        Else
            ' The year comes from the financial-year text. For "2023-2024", APR to DEC use
            ' characters 0 to 3 ("2023 April") and JAN to MAR use characters 5 to 8 ("2024
            ' January"). A month not listed leaves the cell unwritten. Year text under nine
            ' characters makes Substring fail, which jumps to ExportError.
            Select Case cboMonths.Text
                Case "APR"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(0, 4) + " " + "April"
                Case "MAY"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(0, 4) + " " + "May"
                Case "JUN"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(0, 4) + " " + "June"
                Case "JUL"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(0, 4) + " " + "July"
                Case "AUG"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(0, 4) + " " + "August"
                Case "SEP"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(0, 4) + " " + "September"
                Case "OCT"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(0, 4) + " " + "October"
                Case "NOV"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(0, 4) + " " + "November"
                Case "DEC"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(0, 4) + " " + "December"
                Case "JAN"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(5, 4) + " " + "January"
                Case "FEB"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(5, 4) + " " + "February"
                Case "MAR"
                    oWKSht.Cells(10, 26) = cboFY.Text.Substring(5, 4) + " " + "March"
            End Select
        End If
        Dim intRowCounter, intformulaSUM, intCounter1, Amount As Integer
        intRowCounter = 16
        intformulaSUM = 0
        intCounter1 = 0
        ' Computation rows 4 and 5 go to sheet rows 18 and 19. Columns 2 to 12 are summed into
        ' column 8, and column 13 goes to column 24. Both values are Integers, so fractions are
        ' rounded.
        For intRow As Integer = 4 To 5
            intformulaSUM = 0
            intCounter1 = 0
            For intCounter1 = 2 To 12
                intformulaSUM = intformulaSUM + Val(sprComputation_Sheet1.Cells(intRow, intCounter1).Value)
            Next
            Amount = Val(sprComputation_Sheet1.Cells(intRow, 13).Value)
            If intRow = 4 Then
                oWKSht.Cells(intRowCounter + 2, 8) = intformulaSUM
                oWKSht.Cells(intRowCounter + 2, 24) = Amount
            ElseIf intRow = 5 Then
                oWKSht.Cells(intRowCounter + 3, 8) = intformulaSUM
                oWKSht.Cells(intRowCounter + 3, 24) = Amount

            End If
        Next
        oWKSht.Cells(22, 23) = txtDifferencePaid.Text
        oWKSht.Cells(23, 23) = txtInterestAmount.Text
        oWKSht.Cells(24, 23) = txtPenalty.Text
        oWKSht.Cells(25, 23) = txtLateFee.Text
        oWKSht.Cells(26, 23) = txtExcessPaid.Text
        oWKSht.Cells(65, 9) = txtVerName.Text
        oWKSht.Cells(66, 9) = txtDesignation.Text
        ' The e-mail is read from the default instance of frmOrganisationIndex, so that form must
        ' already hold it.
        oWKSht.Cells(67, 9) = frmOrganisationIndex.txtEmail.Text
        oWKSht.Cells(64, 21) = txtEmployerTelephone.Text
        Dim AmountSubtotal As Double = 0
        ' Each challan row up to the last one holding data is copied, starting at sheet row 35.
        For intRow As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            oWKSht.Cells(35 + intRow, 2) = sprChallan_Sheet1.Cells(intRow, 0).Text
            oWKSht.Cells(35 + intRow, 9) = sprChallan_Sheet1.Cells(intRow, 1).Text
            AmountSubtotal = Val(sprChallan_Sheet1.Cells(intRow, 1).Text) + AmountSubtotal
            If IsDate(sprChallan_Sheet1.Cells(intRow, 2).Text) = True Then


                ' Only text that IsDate accepts is written, reformatted as day/month/two-digit
                ' year. Any other text leaves column 17 empty.
                oWKSht.Cells(35 + intRow, 17) = CDate(sprChallan_Sheet1.Cells(intRow, 2).Text).ToString("dd/MM/yy")

            End If
            oWKSht.Cells(35 + intRow, 23) = sprChallan_Sheet1.Cells(intRow, 3).Text
            oWKSht.Cells(35 + intRow, 26) = sprChallan_Sheet1.Cells(intRow, 4).Text
        Next

        ' Returning here keeps the success path out of the error message.
        Exit Sub
ExportError:
        MsgBox("The return could not be filled: " & Err.Description, MsgBoxStyle.Exclamation)
    End Sub

End Class
