' Fills and shows Crystal Reports challan 281 from one row of the e-challan spreadsheet, and keeps
' the period dates in step with the quarter and month selections. Both menu handlers check the
' licence and user rights, pick the active spreadsheet row, create a new Challan281 in the shared
' crChallan281 field and pass the row to PopulateChallanForPreview. That method copies the row's
' cells and organisation details into the report's text objects, including the total split into
' digit-position words. The two combo handlers rebuild mskPeriodFrom and mskPeriodTo or just
' reload the saved data, and both close the shared reader afterwards.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmPrepareChallan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every text object of crChallan281 from spreadsheet row intRow, so crChallan281 must
    ''' already hold a new report when it is called. Column use: 1 challan date, 2 payer type, 3
    ''' code, 5 to 12 the amounts with 12 the total, 13 cheque number, 14 cheque date, 15 drawn on,
    ''' 16 bank name. Any exception is logged and the report is left partly filled.
    ''' </summary>
    Private Sub PopulateChallanForPreview(ByVal intRow As Integer)
        Dim strChallanInWords As String
        Try
            ' Exactly one of the two payer-type boxes gets the mark: column 2 equal to "Company"
            ' marks the companies box, and any other text, blank included, marks the non-companies
            ' box.
            Select Case sprEChallan_Sheet1.Cells(intRow, 2).Text
                Case "Company"
                    SetCrText(crChallan281, "txtCompanies", "ü")
                    SetCrText(crChallan281, "txtPayerOnAccount", "COMPANIES")
                Case Else
                    SetCrText(crChallan281, "txtNonCompanies", "ü")
                    SetCrText(crChallan281, "txtPayerOnAccount", "NON-Companies")
            End Select
            SetCrText(crChallan281, "txtTan", frmOrganisationIndex.txtTAN.Text)
            SetCrText(crChallan281, "txtAssYear", strAssYear)
            SetCrText(crChallan281, "txtPan", frmOrganisationIndex.txtPAN.Text)
            SetCrText(crChallan281, "txtName", UCase(strDeductorName))
            ' The address lines are joined with a comma even when one of them is blank, so an
            ' empty second line still leaves a trailing comma.
            SetCrText(crChallan281, "txtAddress1", frmOrganisationIndex.txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text)
            SetCrText(crChallan281, "txtaddress2", frmOrganisationIndex.txtAddress3.Text & "," & frmOrganisationIndex.txtAddress4.Text)
            SetCrText(crChallan281, "txtCode", sprEChallan_Sheet1.Cells(intRow, 3).Text)

            ' The TAN barcode fields are filled only when blnHideTanBarcode is True, and they are
            ' given the upper-cased TAN.
            If blnHideTanBarcode = True Then
                SetCrText(crChallan281, "txtTANBarCode", UCase(frmOrganisationIndex.txtTAN.Text))
                SetCrText(crChallan281, "txtBCTAN", UCase(frmOrganisationIndex.txtTAN.Text))
            End If
            ' Val turns non-numeric cell text into 0, and FormatNumber rounds to no decimals with
            ' digit grouping, so a cell of 1234567.4 prints as 1,234,567 under a comma-grouping
            ' culture.
            SetCrText(crChallan281, "txtIncomeTax", FormatNumber(Val(sprEChallan_Sheet1.Cells(intRow, 5).Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtSC", FormatNumber(Val(sprEChallan_Sheet1.Cells(intRow, 6).Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtEduCess", FormatNumber(Val(sprEChallan_Sheet1.Cells(intRow, 7).Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtInterest", FormatNumber(Val(sprEChallan_Sheet1.Cells(intRow, 8).Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtFees", FormatNumber(Val(sprEChallan_Sheet1.Cells(intRow, 9).Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtPenalty", FormatNumber(Val(sprEChallan_Sheet1.Cells(intRow, 10).Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtOthers", FormatNumber(Val(sprEChallan_Sheet1.Cells(intRow, 11).Text), 0, TriState.False, TriState.False, TriState.True))
            SetCrText(crChallan281, "txtTOtal", FormatNumber(Val(sprEChallan_Sheet1.Cells(intRow, 12).Text), 0, TriState.False, TriState.False, TriState.True))

            ' The grouped, rounded total string is stored in lnTotalPayment, and the digit
            ' breakdown below works from that value.
            lnTotalPayment = FormatNumber(Val(sprEChallan_Sheet1.Cells(intRow, 12).Text), 0, TriState.False, TriState.False, TriState.True)

            ' A zero or negative total skips the breakdown, leaving the crore to unit word fields
            ' unset.
            If lnTotalPayment > 0 Then
                Dim strRupeesInWords As String
                Dim inttempvar As Integer
                lnReminderTax = lnTotalPayment

                ' The total is peeled from the largest place down: crores (10000000), lakhs
                ' (100000), thousands, hundreds, tens and units, each remainder feeding the next
                ' step. For example, 1234567 gives 0 crores, 12 lakhs, remainder 34567, then 34
                ' thousands, remainder 567, then 5 hundreds, 6 tens and 7 units.
                lnTaxPartDigits = Int(lnReminderTax / 10000000)
                If lnTaxPartDigits > 0 Then
                    strRupeesInWords = AmtPartToWords(lnTaxPartDigits)
                    ' When the words for a part contain a space, the text before the first space
                    ' goes into field 1 and the rest into field 2. Words without a space fill
                    ' field 1 only.
                    inttempvar = InStr(1, strRupeesInWords, " ", CompareMethod.Text)
                    If inttempvar <> 0 Then
                        SetCrText(crChallan281, "txtCrores1", Microsoft.VisualBasic.Left(strRupeesInWords, inttempvar - 1))
                        SetCrText(crChallan281, "txtCrores2", Mid(strRupeesInWords, inttempvar + 1))
                    Else
                        SetCrText(crChallan281, "txtCrores1", strRupeesInWords)
                    End If
                End If

                ' A zero crore part writes nothing at all, unlike the lakh and lower places, which
                ' print "--" when zero.
                lnReminderTax = lnReminderTax - (lnTaxPartDigits * 10000000)
                lnTaxPartDigits = Int(lnReminderTax / 100000)
                If lnTaxPartDigits > 0 Then
                    strRupeesInWords = AmtPartToWords(lnTaxPartDigits)
                    inttempvar = InStr(1, strRupeesInWords, " ", CompareMethod.Text)
                    If inttempvar <> 0 Then
                        SetCrText(crChallan281, "txtLacs1", Microsoft.VisualBasic.Left(strRupeesInWords, inttempvar - 1))
                        SetCrText(crChallan281, "txtLacs2", Mid(strRupeesInWords, inttempvar + 1))
                    Else
                        SetCrText(crChallan281, "txtLacs1", strRupeesInWords)
                    End If
                Else
                    SetCrText(crChallan281, "txtLacs1", "--")
                End If

                lnReminderTax = lnReminderTax - (lnTaxPartDigits * 100000)
                lnTaxPartDigits = Int(lnReminderTax / 1000)
                If lnTaxPartDigits > 0 Then
                    strRupeesInWords = AmtPartToWords(lnTaxPartDigits)
                    inttempvar = InStr(1, strRupeesInWords, " ", CompareMethod.Text)
                    If inttempvar <> 0 Then
                        SetCrText(crChallan281, "txtThousand1", Microsoft.VisualBasic.Left(strRupeesInWords, inttempvar - 1))
                        SetCrText(crChallan281, "txtthousand2", Mid(strRupeesInWords, inttempvar + 1))
                    Else
                        SetCrText(crChallan281, "txtThousand1", strRupeesInWords)
                    End If
                Else
                    SetCrText(crChallan281, "txtThousand1", "--")
                End If
                lnReminderTax = lnReminderTax - (lnTaxPartDigits * 1000)
                ' From hundreds down each part is a single digit, so its words go into one field
                ' without splitting.
                lnTaxPartDigits = Int(lnReminderTax / 100)
                If lnTaxPartDigits > 0 Then
                    SetCrText(crChallan281, "txthundred", AmtPartToWords(lnTaxPartDigits))
                Else
                    SetCrText(crChallan281, "txthundred", "--")
                End If
                lnReminderTax = lnReminderTax - (lnTaxPartDigits * 100)
                lnTaxPartDigits = Int(lnReminderTax / 10)
                If lnTaxPartDigits > 0 Then
                    SetCrText(crChallan281, "txtTen", AmtPartToWords(lnTaxPartDigits))
                Else
                    SetCrText(crChallan281, "txtTen", "--")
                End If
                lnReminderTax = lnReminderTax - (lnTaxPartDigits * 10)
                ' Whatever is left after removing tens is the units digit, for example 7 from 567
                ' - 500 - 60.
                If lnReminderTax > 0 Then
                    SetCrText(crChallan281, "txtUnit", AmtPartToWords(lnReminderTax))
                Else
                    SetCrText(crChallan281, "txtUnit", "--")
                End If
            End If
            SetCrText(crChallan281, "txtChequeNo", sprEChallan_Sheet1.Cells(intRow, 13).Text)
            ' The cheque date and challan date are printed only when the cell text parses as a
            ' date; otherwise the field is blank.
            SetCrText(crChallan281, "txtChqDate", IIf(IsDate(sprEChallan_Sheet1.Cells(intRow, 14).Text), sprEChallan_Sheet1.Cells(intRow, 14).Text, ""))
            SetCrText(crChallan281, "txtDrawnOn", sprEChallan_Sheet1.Cells(intRow, 15).Text)
            SetCrText(crChallan281, "txtChallanDate", IIf(IsDate(sprEChallan_Sheet1.Cells(intRow, 1).Text), sprEChallan_Sheet1.Cells(intRow, 1).Text, ""))

            ' The total in words is written only for a non-zero total and gets " only" appended. A
            ' zero total leaves an empty string, so the payer's words field is blanked rather than
            ' keeping an old value.
            strChallanInWords = ""
            If Not Val(sprEChallan_Sheet1.Cells(intRow, 12).Text) = 0 Then
                strChallanInWords = AmtToWords(Val(sprEChallan_Sheet1.Cells(intRow, 12).Text)) & " only"
            End If

            ' The remaining fields fill the payer counterfoil section, reusing the TAN, deductor
            ' name, cheque number, total, assessment year and code from the same row.
            SetCrText(crChallan281, "txtPayerTAN", frmOrganisationIndex.txtTAN.Text)
            SetCrText(crChallan281, "txtPayerName", strDeductorName)
            SetCrText(crChallan281, "txtpayerChequeNo", sprEChallan_Sheet1.Cells(intRow, 13).Text)
            SetCrText(crChallan281, "txtPayerRs", Val(sprEChallan_Sheet1.Cells(intRow, 12).Text))
            SetCrText(crChallan281, "txtpayerInWords", strChallanInWords)
            SetCrText(crChallan281, "txtPayerBankName", sprEChallan_Sheet1.Cells(intRow, 16).Text)
            SetCrText(crChallan281, "txtPayerAY", strAssYear)
            SetCrText(crChallan281, "txtPayerCode", sprEChallan_Sheet1.Cells(intRow, 3).Text)
        Catch ex As Exception
            LogError(ex.Message, "PopulateChallan282ForPreview", True)
        End Try
    End Sub

    ''' <summary>
    ''' Preview path: it builds a new report, reads the top and left margins from the registry,
    ''' fills the report and hands it to the preview form's viewer.
    ''' </summary>
    Private Sub mnuPreviewChallan_Click(sender As System.Object, e As System.EventArgs) Handles mnuPreviewChallan.Click

        Try
            If LicenseType = License_Type.DEMO_EXPIRED Then
                MsgBox("Demo Expired. To activate TaxPro EnterPrize contact Northwind Softworks Pvt. Ltd." & vbCrLf & _
                "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' A read-only user is turned away unless they also have admin level.
            If blnReadOnly = True And blnAdminLevel = False Then
                MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Nothing happens when the sheet has no filled rows or no active row. The active row
            ' index is kept in the form-level intRow.
            If sprEChallan_Sheet1.NonEmptyRowCount = 0 Then Exit Sub
            intRow = sprEChallan_Sheet1.ActiveRowIndex
            If intRow = -1 Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim aMargin As PageMargins
            ' A new Challan281 is created on each preview so that fields set for an earlier row,
            ' such as crore words, do not carry over.
            crChallan281 = Nothing
            crChallan281 = New Challan281()
            With crChallan281
                aMargin = .PrintOptions.PageMargins

                ' The registry values are multiplied by 56.7, the number of twips in a millimetre,
                ' so they are read as millimetres and the margins are set in twips. A missing or
                ' non-numeric value gives Val 0 and so a zero margin.
                aMargin.topMargin = Val(GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "Challan 281 Top Margin")) * 56.7
                aMargin.leftMargin = Val(GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "Challan 281 Left Margin")) * 56.7
                PopulateChallanForPreview(intRow)
                ' The margins are applied after the fields are filled, using the PageMargins copy
                ' changed above.
                .PrintOptions.ApplyPageMargins(aMargin)
            End With
            frmRepPreview.crsReportViewer.ReportSource = crChallan281
            frmRepPreview.Show()
        Catch ex As Exception
            LogError(ex.Message, "mnuPreviewChallan_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Print path: it passes the same checks as the preview, fills a new Challan281 for the active
    ''' row and sets bytePrintForm to Challan_281 before showing frmPrint. No registry margins are
    ''' applied on this path.
    ''' </summary>
    Private Sub mnuPrintChallan_Click(sender As System.Object, e As System.EventArgs) Handles mnuPrintChallan.Click
        Try
            If LicenseType = License_Type.DEMO_EXPIRED Then
                MsgBox("Demo Expired. To activate TaxPro EnterPrize contact Northwind Softworks Pvt. Ltd." & vbCrLf & _
                "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
                Exit Sub
            End If
            If blnReadOnly = True And blnAdminLevel = False Then
                MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If sprEChallan_Sheet1.NonEmptyRowCount = 0 Then Exit Sub
            intRow = sprEChallan_Sheet1.ActiveRowIndex
            If intRow = -1 Then Exit Sub

            Dim frmPrint As New frmPrint
            crChallan281 = Nothing
            crChallan281 = New Challan281()
            bytePrintForm = Print_Forms.Challan_281
            PopulateChallanForPreview(intRow)
            frmPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "butPrint_Click", True)
        Finally
            ' The cursor is reset even though this handler never sets the wait cursor.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Changing the challan status only reloads the saved TDS data, and the reload is skipped when
    ''' nothing is selected or while blnFormLoaded is True.
    ''' </summary>
    Private Sub cboChallanStaus_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboChallanStaus.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Exit Sub inside Try still runs Finally, so the wait cursor set above is always
            ' restored.
            If cboChallanStaus.SelectedIndex = -1 Or blnFormLoaded = True Then Exit Sub
            LoadEmpTDSDetailsFromSaveddata()

        Catch ex As Exception
            LogError(ex.Message, "cboChallanStaus_SelectedIndexChanged", True)
        Finally
            ' Finally clears the shared SQL text and command and closes the shared reader if one
            ' exists. This way a reader opened while loading is not left open after a reload or an
            ' error.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sets the period dates as ddMMyyyy strings from the quarter and month selections, then
    ''' reloads the saved data. Month index 0 covers the whole quarter, and indexes 1 to 3 pick a
    ''' single month inside that quarter.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            If cboMonth.SelectedIndex = -1 Or blnFormLoaded = True Then Exit Sub
            ' Quarters 0 to 2 cover months 04 to 12 and take their year from the first four
            ' characters of the financial-year text. Quarter 3 covers months 01 to 03 and takes
            ' the last four characters.
            Select Case cboQuarter.SelectedIndex
                Case 0
                    Select Case cboMonth.SelectedIndex
                        Case 0
                            mskPeriodFrom.Text = "0104" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3006" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case 1
                            mskPeriodFrom.Text = "0104" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3004" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case 2
                            mskPeriodFrom.Text = "0105" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3105" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case 3
                            mskPeriodFrom.Text = "0106" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3006" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End Select
                Case 1
                    Select Case cboMonth.SelectedIndex
                        Case 0
                            mskPeriodFrom.Text = "0107" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3009" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case 1
                            mskPeriodFrom.Text = "0107" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3107" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case 2
                            mskPeriodFrom.Text = "0108" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3108" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case 3
                            mskPeriodFrom.Text = "0109" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3009" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End Select
                Case 2
                    Select Case cboMonth.SelectedIndex
                        Case 0
                            mskPeriodFrom.Text = "0110" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3112" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case 1
                            mskPeriodFrom.Text = "0110" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3110" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case 2
                            mskPeriodFrom.Text = "0111" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3011" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        Case 3
                            mskPeriodFrom.Text = "0112" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3112" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End Select
                Case 3
                    Select Case cboMonth.SelectedIndex
                        Case 0
                            ' For quarter 3, index 0 covers the whole quarter and runs from "0101"
                            ' to "3103" of the later year.
                            mskPeriodFrom.Text = "0101" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3103" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Case 1
                            mskPeriodFrom.Text = "0101" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3101" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Case 2
                            mskPeriodFrom.Text = "0102" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            ' The end of February is 29 when the four-digit year divides evenly by
                            ' 4, and 28 otherwise.
                            If Convert.ToInt32(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)) Mod 4 = 0 Then
                                mskPeriodTo.Text = "2902" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            Else
                                mskPeriodTo.Text = "2802" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            End If
                        Case 3
                            mskPeriodFrom.Text = "0103" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            mskPeriodTo.Text = "3103" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    End Select
            End Select
            ' The reload runs only after both period fields are set, so the saved data is loaded
            ' for the new range. A quarter or month index outside 0 to 3 leaves the dates
            ' unchanged but still reloads.
            LoadEmpTDSDetailsFromSaveddata()
        Catch ex As Exception
            LogError(ex.Message, "cboMonth_SelectedIndexChanged", True)
        Finally
            ' The same cleanup as the status handler runs here: the shared SQL objects are
            ' cleared, any open shared reader is closed and the default cursor is restored.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
