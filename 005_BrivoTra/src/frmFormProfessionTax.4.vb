Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmFormProfessionTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the main return report and its treasury challan subreport from the form's controls,
    ''' writing formatted text into named report objects. Nothing is computed or checked here: every
    ''' value is copied or reformatted from a text box, spread cell or combo box as it stands.
    ''' </summary>
    Private Sub PopulateFormProfessionTax()
        ' subObject finds the challan subreport inside crFormProfession, and subreport is the
        ' document opened from it. Both stay Nothing until the lookups near the end of the method
        ' succeed. The main-report fields written before that point never use them.
        Dim subObject As SubreportObject
        ' Each SetCrText call for the challan passes this document instead of crFormProfession, so
        ' one helper fills both the main report and the subreport.
        Dim subreport As ReportDocument
        ' From here on, a statement that raises an error is skipped and the next one runs. A
        ' missing report object or a bad conversion therefore leaves that one field with its
        ' previous text instead of stopping the fill.
        On Error Resume Next
        ' SetCrText is called throughout with a report document, the name of a report object and
        ' the text for it. This first field takes the registration certificate number. The same
        ' text box later fills txtPTRegNo1 and txtPTRegNo2 on the challan, so those three fields
        ' show one value.
        SetCrText(crFormProfession, "txtProfessionCertificateNo1", txtProfessionTaxRegCertfctNo.Text)
        ' Identifier fields are copied as typed, with no Val test and no Nil rule. A blank box
        ' therefore passes an empty string to the report field, not Nil.
        SetCrText(crFormProfession, "txtBSTRCNo", txtBSTRCNO.Text)
        ' Every amount and count follows the same rule. Val reads the cell, and an exact zero,
        ' including text Val reads as 0 such as blank text, prints as "Nil" instead of "0".
        If Val(sprTaxesOnEmployments_Sheet1.Cells(0, 2).Value) = 0 Then
            ' Rows 0 to 4 of sprTaxesOnEmployments map to the field suffixes 1 to 5. Column 2 of a
            ' row gives the employee count and column 3 gives the tax deducted on that same report
            ' line.
            SetCrText(crFormProfession, "txtNoOfEmployees1", "Nil")
        Else
            ' FormatNumber here uses 0 decimals, no parentheses for negatives and digit grouping
            ' from the current culture. For example, 1234567 prints as "1,234,567" under en-US,
            ' and -500 prints as "-500". A value such as 0.4 is not zero to the test above, so it
            ' prints as "0" rather than "Nil".
            SetCrText(crFormProfession, "txtNoOfEmployees1", FormatNumber(Val(sprTaxesOnEmployments_Sheet1.Cells(0, 2).Value), 0, False, False, True))
        End If

        ' Column 3 of the same row holds the amount. For example, 4800 in row 0, column 3 prints
        ' as 4,800 in txtAmtTaxDeducted1 under en-US. Under en-IN grouping, 1234567 would print as
        ' 12,34,567.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(0, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txtAmtTaxDeducted1", "Nil")
        Else
            ' The Boolean arguments convert to TriState: False becomes TriState.False and True
            ' becomes TriState.True. So the leading digit and parentheses are off and grouping is
            ' on. A fractional entry is rounded for display, so 1234.6 shows as 1,235.
            SetCrText(crFormProfession, "txtAmtTaxDeducted1", FormatNumber(Val(sprTaxesOnEmployments_Sheet1.Cells(0, 3).Value), 0, False, False, True))
        End If

        ' Row 1 feeds the fields ending in 2, so 12 in row 1, column 2 prints as 12 in
        ' txtNoOfEmployees2. The test and the formatted value each read the cell again instead of
        ' sharing one variable.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(1, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txtNoOfEmployees2", "Nil")
        Else
            SetCrText(crFormProfession, "txtNoOfEmployees2", FormatNumber(Val(sprTaxesOnEmployments_Sheet1.Cells(1, 2).Value), 0, False, False, True))
        End If


        ' Row 1, column 3 goes to txtAmtTaxDeducted2. Each cell is tested on its own, so a row
        ' with a count but a zero amount prints its count next to Nil.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(1, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txtAmtTaxDeducted2", "Nil")
        Else
            SetCrText(crFormProfession, "txtAmtTaxDeducted2", FormatNumber(Val(sprTaxesOnEmployments_Sheet1.Cells(1, 3).Value), 0, False, False, True))
        End If


        ' Row 2 fills the third pair of fields. Rows are addressed by fixed index, so inserting or
        ' removing a row in the spread shifts which report line each value lands on.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(2, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txtNoOfEmployees3", "Nil")
        Else
            SetCrText(crFormProfession, "txtNoOfEmployees3", FormatNumber(Val(sprTaxesOnEmployments_Sheet1.Cells(2, 2).Value), 0, False, False, True))
        End If

        ' txtAmtTaxDeducted3 takes row 2, column 3. Cell text that starts with digits, such as
        ' "300 Rs", reads as 300 under Val and prints as 300.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txtAmtTaxDeducted3", "Nil")
        Else
            SetCrText(crFormProfession, "txtAmtTaxDeducted3", FormatNumber(Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Value), 0, False, False, True))
        End If


        ' Row 3 feeds txtNoOfEmployees4 and txtAmtTaxDeducted4. The row and column in the test
        ' must match those in the Else line, or one cell is tested while another is printed.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(3, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txtNoOfEmployees4", "Nil")
        Else
            SetCrText(crFormProfession, "txtNoOfEmployees4", FormatNumber(Val(sprTaxesOnEmployments_Sheet1.Cells(3, 2).Value), 0, False, False, True))
        End If


        If Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txtAmtTaxDeducted4", "Nil")
        Else
            SetCrText(crFormProfession, "txtAmtTaxDeducted4", FormatNumber(Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Value), 0, False, False, True))
        End If


        ' Row 4 is the last row read from this spread and fills the fifth pair. No row past index
        ' 4 is copied to the report.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(4, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txtNoOfEmployees5", "Nil")
        Else
            SetCrText(crFormProfession, "txtNoOfEmployees5", FormatNumber(Val(sprTaxesOnEmployments_Sheet1.Cells(4, 2).Value), 0, False, False, True))
        End If


        If Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txtAmtTaxDeducted5", "Nil")
        Else
            SetCrText(crFormProfession, "txtAmtTaxDeducted5", FormatNumber(Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Value), 0, False, False, True))
        End If


        ' The four challan amounts come from text boxes. Val stops at the first character it
        ' cannot read as part of a number, so the text must hold a plain number: "1,250" reads as
        ' 1 and "abc" reads as 0.
        If Val(txtTaxAmount.Text) = 0 Then
            ' This is the tax amount line on the main report. The same text box also fills
            ' txtTaxAmountChln1 and txtTaxAmountChln2 on the challan, so one entry appears in
            ' three places. An entry of 2500 prints as 2,500 in each under en-US.
            SetCrText(crFormProfession, "txtTaxAmount1", "Nil")
        Else
            SetCrText(crFormProfession, "txtTaxAmount1", FormatNumber(Val(txtTaxAmount.Text), 0, False, False, True))
        End If

        If Val(txtInterestAmount.Text) = 0 Then
            ' Interest uses the same rule. An empty interest box prints Nil here and on both
            ' challan copies, because each place runs its own Val test on txtInterestAmount.
            SetCrText(crFormProfession, "txtInterestAmt", "Nil")
        Else
            SetCrText(crFormProfession, "txtInterestAmt", FormatNumber(Val(txtInterestAmount.Text), 0, False, False, True))
        End If

        If Val(txtLessExcessPaid.Text) = 0 Then
            ' The excess already paid prints with the sign it was entered with. The code neither
            ' negates it nor subtracts it from anything, so an entry of 500 prints as 500.
            SetCrText(crFormProfession, "txtLessExcessTaxPaid", "Nil")
        Else
            SetCrText(crFormProfession, "txtLessExcessTaxPaid", FormatNumber(Val(txtLessExcessPaid.Text), 0, False, False, True))
        End If

        ' The net amount is printed as entered and is not rebuilt from tax, interest and excess
        ' paid. The same value goes to both report copies of the field.
        If Val(txtNetAmountPayable.Text) = 0 Then
            ' The object names here use the spelling Payble. The string has to match that spelling
            ' in the report for the field to be found.
            SetCrText(crFormProfession, "txtNetAmountPayble", "Nil")
            SetCrText(crFormProfession, "txtNetAmountPayble2", "Nil")
        Else
            ' Both fields get identical text because each call formats the same Val result. An
            ' entry of 3250 gives 3,250 in each.
            SetCrText(crFormProfession, "txtNetAmountPayble", FormatNumber(Val(txtNetAmountPayable.Text), 0, False, False, True))
            SetCrText(crFormProfession, "txtNetAmountPayble2", FormatNumber(Val(txtNetAmountPayable.Text), 0, False, False, True))
        End If

        ' CLng rounds halves to the nearest even number: 1250.5 gives 1250 and 1251.5 gives 1252.
        ' A value outside the Long range raises an overflow, so the words field keeps its previous
        ' text. Zero is still passed to AmtToWords; only the figures print "Nil".
        SetCrText(crFormProfession, "txtTotalAmountInWords", AmtToWords(CLng(Val(txtNetAmountPayable.Text))))
        ' AmtToWords receives the rounded Long. For an entry of 3250.75, CLng gives 3251, and the
        ' figures fields also show 3,251 after FormatNumber rounds to 0 decimals. Each words field
        ' calls AmtToWords separately with the same argument.
        SetCrText(crFormProfession, "txtTotalAmountInWords2", AmtToWords(CLng(Val(txtNetAmountPayable.Text))))
        ' This field takes txtCertificateNo, which is a different control from the registration
        ' certificate number used above.
        SetCrText(crFormProfession, "txtProfessionCertificateNo", txtCertificateNo.Text)
        ' Dates are copied as the pickers' display text, so their format follows the pickers'
        ' settings and not the report's.
        SetCrText(crFormProfession, "txtPeriodFrom", tpdtPeriodFrom.Text)
        ' The period end date goes to txtPeriodTo. The same picker later fills txtPeriodChln1 and
        ' txtPeriodChln2, so the return and both challans show one end date.
        SetCrText(crFormProfession, "txtPeriodTo", tpdtPeriodTo.Text)
        ' Name, both address lines, place and designation are copied as typed, with no trimming.
        ' Leading or trailing spaces in a text box therefore reach the report unchanged.
        SetCrText(crFormProfession, "txtName", txtName.Text)
        SetCrText(crFormProfession, "txtAddress1", txtAddress1.Text)
        SetCrText(crFormProfession, "txtAddress2", txtAddress2.Text)
        ' tpdtDate is a separate picker from the period pickers. It also fills txtDateChln1 and
        ' txtDateChln2 on the challan.
        SetCrText(crFormProfession, "txtDate", tpdtDate.Text)
        SetCrText(crFormProfession, "txtPlace", TxtProfessionPlace.Text)
        SetCrText(crFormProfession, "txtDesignation", txtDesignation.Text)
        ' These two fields take tpdtDatedfrom and tpdtDatedto, a second pair of pickers separate
        ' from tpdtPeriodFrom and tpdtPeriodTo. They are written only to the main report; the
        ' challan never reads them.
        SetCrText(crFormProfession, "txtDateFrom", tpdtDatedfrom.Text)
        ' The object name here is txtDatedTo, while the one above is txtDateFrom. Each string must
        ' match its report object exactly.
        SetCrText(crFormProfession, "txtDatedTo", tpdtDatedto.Text)

        ' Monthly grid: rows 0 to 11 are months, in the order given by the field-name suffixes.
        ' Columns 0 to 4 are the five salary slabs, in the order of the name prefixes
        ' DontExcees2500, 2500To3500, 3500To5000, 5000To10000 and Exceed10000.
        If Val(sprEmployeeMonthly_Sheet1.Cells(0, 0).Value) = 0 Then
            ' Row 0 goes to the fields ending in A. For example, 7 in row 0, column 0 prints as 7
            ' in txtDontExcees2500A, and a blank cell there prints Nil.
            SetCrText(crFormProfession, "txtDontExcees2500A", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500A", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(0, 0).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(0, 1).Value) = 0 Then
            ' Column 1 is the second slab. Each of the sixty month cells is tested on its own. A
            ' month with no employees in one slab prints Nil there, while the other slabs of that
            ' month can show numbers.
            SetCrText(crFormProfession, "txt2500To3500A", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500A", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(0, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(0, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000A", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000A", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(0, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(0, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000A", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000A", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(0, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(0, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000A", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000A", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(0, 4).Value), 0, False, False, True))
        End If


        ' Row 1 feeds the five fields ending in M. The row index must stay 1 in both the test and
        ' the Else line of each block.
        If Val(sprEmployeeMonthly_Sheet1.Cells(1, 0).Value) = 0 Then
            SetCrText(crFormProfession, "txtDontExcees2500M", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500M", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(1, 0).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(1, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txt2500To3500M", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500M", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(1, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(1, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000M", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000M", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(1, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(1, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000M", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000M", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(1, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(1, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000M", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000M", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(1, 4).Value), 0, False, False, True))
        End If

        ' Row 2 feeds the five fields ending in Jn.
        If Val(sprEmployeeMonthly_Sheet1.Cells(2, 0).Value) = 0 Then
            SetCrText(crFormProfession, "txtDontExcees2500Jn", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500Jn", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(2, 0).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(2, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txt2500To3500Jn", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500Jn", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(2, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(2, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000Jn", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000Jn", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(2, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(2, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000Jn", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000Jn", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(2, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(2, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000Jn", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000Jn", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(2, 4).Value), 0, False, False, True))
        End If

        If Val(sprEmployeeMonthly_Sheet1.Cells(3, 0).Value) = 0 Then
            ' The suffixes in this row differ (Jl, Jul, JuL). Each string has to match the object
            ' name as it appears in the report.
            SetCrText(crFormProfession, "txtDontExcees2500Jl", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500Jl", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(3, 0).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(3, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txt2500To3500Jul", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500Jul", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(3, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(3, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000Jl", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000Jl", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(3, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(3, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000Jl", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000Jl", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(3, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(3, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000JuL", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000JuL", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(3, 4).Value), 0, False, False, True))
        End If

        ' Row 4 uses the suffix Aug in all five of its names.
        If Val(sprEmployeeMonthly_Sheet1.Cells(4, 0).Value) = 0 Then
            SetCrText(crFormProfession, "txtDontExcees2500Aug", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500Aug", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(4, 0).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(4, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txt2500To3500Aug", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500Aug", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(4, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(4, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000Aug", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000Aug", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(4, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(4, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000Aug", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000Aug", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(4, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(4, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000Aug", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000Aug", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(4, 4).Value), 0, False, False, True))
        End If


        ' Row 5 uses the single-letter suffix S.
        If Val(sprEmployeeMonthly_Sheet1.Cells(5, 0).Value) = 0 Then
            SetCrText(crFormProfession, "txtDontExcees2500S", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500S", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(5, 0).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(5, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txt2500To3500S", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500S", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(5, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(5, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000S", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000S", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(5, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(5, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000S", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000S", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(5, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(5, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000S", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000S", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(5, 4).Value), 0, False, False, True))
        End If

        ' Row 6 uses Oct. From this row through row 11, the suffixes are the three-letter names
        ' Oct, Nov, Dec, Jan, Feb and Mar.
        If Val(sprEmployeeMonthly_Sheet1.Cells(6, 0).Value) = 0 Then
            SetCrText(crFormProfession, "txtDontExcees2500Oct", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500Oct", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(6, 0).Value), 0, False, False, True))
        End If

        If Val(sprEmployeeMonthly_Sheet1.Cells(6, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txt2500To3500Oct", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500Oct", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(6, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(6, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000Oct", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000Oct", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(6, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(6, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000Oct", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000Oct", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(6, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(6, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000Oct", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000Oct", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(6, 4).Value), 0, False, False, True))
        End If


        ' Row 7 feeds the fields ending in Nov.
        If Val(sprEmployeeMonthly_Sheet1.Cells(7, 0).Value) = 0 Then
            SetCrText(crFormProfession, "txtDontExcees2500Nov", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500Nov", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(7, 0).Value), 0, False, False, True))
        End If

        If Val(sprEmployeeMonthly_Sheet1.Cells(7, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txt2500To3500Nov", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500Nov", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(7, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(7, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000Nov", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000Nov", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(7, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(7, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000Nov", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000Nov", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(7, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(7, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000Nov", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000Nov", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(7, 4).Value), 0, False, False, True))
        End If


        ' Row 8 feeds the fields ending in Dec.
        If Val(sprEmployeeMonthly_Sheet1.Cells(8, 0).Value) = 0 Then
            SetCrText(crFormProfession, "txtDontExcees2500Dec", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500Dec", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(8, 0).Value), 0, False, False, True))
        End If

        If Val(sprEmployeeMonthly_Sheet1.Cells(8, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txt2500To3500Dec", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500Dec", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(8, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(8, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000Dec", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000Dec", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(8, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(8, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000Dec", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000Dec", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(8, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(8, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000Dec", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000Dec", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(8, 4).Value), 0, False, False, True))
        End If

        ' Row 9 uses Jan. Jan, Feb and Mar are the last three month rows in the grid, not the
        ' first.
        If Val(sprEmployeeMonthly_Sheet1.Cells(9, 0).Value) = 0 Then
            SetCrText(crFormProfession, "txtDontExcees2500Jan", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500Jan", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(9, 0).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(9, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txt2500To3500Jan", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500Jan", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(9, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(9, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000Jan", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000Jan", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(9, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(9, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000Jan", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000Jan", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(9, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(9, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000Jan", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000Jan", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(9, 4).Value), 0, False, False, True))
        End If


        If Val(sprEmployeeMonthly_Sheet1.Cells(10, 0).Value) = 0 Then
            SetCrText(crFormProfession, "txtDontExcees2500Feb", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500Feb", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(10, 0).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(10, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txt2500To3500Feb", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500Feb", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(10, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(10, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000Feb", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000Feb", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(10, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(10, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000Feb", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000Feb", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(10, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(10, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000Feb", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000Feb", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(10, 4).Value), 0, False, False, True))
        End If


        ' Row 11 is the last month row. Its Mar fields complete the grid before the totals row.
        If Val(sprEmployeeMonthly_Sheet1.Cells(11, 0).Value) = 0 Then
            SetCrText(crFormProfession, "txtDontExcees2500Mar", "Nil")
        Else
            SetCrText(crFormProfession, "txtDontExcees2500Mar", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(11, 0).Value), 0, False, False, True))
        End If

        If Val(sprEmployeeMonthly_Sheet1.Cells(11, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txt2500To3500Mar", "Nil")
        Else
            SetCrText(crFormProfession, "txt2500To3500Mar", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(11, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(11, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txt3500To5000Mar", "Nil")
        Else
            SetCrText(crFormProfession, "txt3500To5000Mar", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(11, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(11, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txt5000To10000Mar", "Nil")
        Else
            SetCrText(crFormProfession, "txt5000To10000Mar", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(11, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(11, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtExceed10000Mar", "Nil")
        Else
            SetCrText(crFormProfession, "txtExceed10000Mar", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(11, 4).Value), 0, False, False, True))
        End If

        ' Row 12 holds one total per slab column, read as stored in the cell. It is not summed
        ' from rows 0 to 11 here.
        If Val(sprEmployeeMonthly_Sheet1.Cells(12, 0).Value) = 0 Then
            ' txtTotalNoEmployees1 to 5 take columns 0 to 4 of row 12, so the number in each name
            ' is the column index plus one. If row 12 holds 0 while the month rows hold counts,
            ' the totals still print Nil.
            SetCrText(crFormProfession, "txtTotalNoEmployees1", "Nil")
        Else
            SetCrText(crFormProfession, "txtTotalNoEmployees1", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(12, 0).Value), 0, False, False, True))
        End If

        If Val(sprEmployeeMonthly_Sheet1.Cells(12, 1).Value) = 0 Then
            SetCrText(crFormProfession, "txtTotalNoEmployees2", "Nil")
        Else
            SetCrText(crFormProfession, "txtTotalNoEmployees2", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(12, 1).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(12, 2).Value) = 0 Then
            SetCrText(crFormProfession, "txtTotalNoEmployees3", "Nil")
        Else
            SetCrText(crFormProfession, "txtTotalNoEmployees3", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(12, 2).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(12, 3).Value) = 0 Then
            SetCrText(crFormProfession, "txtTotalNoEmployees4", "Nil")
        Else
            SetCrText(crFormProfession, "txtTotalNoEmployees4", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(12, 3).Value), 0, False, False, True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(12, 4).Value) = 0 Then
            SetCrText(crFormProfession, "txtTotalNoEmployees5", "Nil")
        Else
            SetCrText(crFormProfession, "txtTotalNoEmployees5", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(12, 4).Value), 0, False, False, True))
        End If

        ' Sub Report for Monthly Challan

        subObject = CType(crFormProfession.ReportDefinition.ReportObjects("Subreport1"), SubreportObject)
        ' The subreport object must be named "Subreport1" and must hold "ChallanForTreasury.rpt".
        ' If either lookup fails, subreport stays unset and every later subreport statement is
        ' skipped by the error handler.
        subreport = subObject.OpenSubreport("ChallanForTreasury.rpt")
        '---------------------------------------------------------------------
        SetCrText(subreport, "txtPTRegNo1", txtProfessionTaxRegCertfctNo.Text)
        ' The challan is printed in two copies, with fields suffixed 1 and 2. Both copies are
        ' filled from the same controls by the same rules as the main report.
        SetCrText(subreport, "txtBSTRCNo1", txtBSTRCNO.Text)
        ' Amounts for challan copy 1 start here. If the tax box holds 2500, txtTaxAmountChln1
        ' shows 2,500. This matches txtTaxAmount1 on the return, because both use the same Val
        ' test and FormatNumber arguments.
        If Val(txtTaxAmount.Text) = 0 Then
            SetCrText(subreport, "txtTaxAmountChln1", "Nil")
        Else
            SetCrText(subreport, "txtTaxAmountChln1", FormatNumber(Val(txtTaxAmount.Text), 0, False, False, True))
        End If
        If Val(txtInterestAmount.Text) = 0 Then
            SetCrText(subreport, "txtInterestAmountChln1", "Nil")
        Else
            SetCrText(subreport, "txtInterestAmountChln1", FormatNumber(Val(txtInterestAmount.Text), 0, False, False, True))
        End If
        ' The challan field is named LessTaxPaid where the return uses LessExcessTaxPaid. Both
        ' take txtLessExcessPaid.
        If Val(txtLessExcessPaid.Text) = 0 Then
            SetCrText(subreport, "txtLessTaxPaidChln1", "Nil")
        Else
            SetCrText(subreport, "txtLessTaxPaidChln1", FormatNumber(Val(txtLessExcessPaid.Text), 0, False, False, True))
        End If
        ' As on the main report, the net amount fills both the amount line and the figures line of
        ' this copy.
        If Val(txtNetAmountPayable.Text) = 0 Then
            ' txtNetAmountChln1 and txtTaxRsInFiguresChln1 always receive the same text, Nil or
            ' the formatted amount, because each branch sets the two together.
            SetCrText(subreport, "txtNetAmountChln1", "Nil")
            SetCrText(subreport, "txtTaxRsInFiguresChln1", "Nil")
        Else
            SetCrText(subreport, "txtNetAmountChln1", FormatNumber(Val(txtNetAmountPayable.Text), 0, False, False, True))
            SetCrText(subreport, "txtTaxRsInFiguresChln1", FormatNumber(Val(txtNetAmountPayable.Text), 0, False, False, True))
        End If
        ' Both copies' amount-in-words fields are set here. The second block below does not set
        ' them again.
        SetCrText(subreport, "txtRupeesWordsChln1", AmtToWords(CLng(Val(txtNetAmountPayable.Text))))
        ' txtRupeesWordsChln2 belongs to the second copy but is filled here. Moving or deleting
        ' this line would leave the second copy's words field unset by this method.
        SetCrText(subreport, "txtRupeesWordsChln2", AmtToWords(CLng(Val(txtNetAmountPayable.Text))))
        ' As on the main report, this takes txtCertificateNo, not the registration number.
        SetCrText(subreport, "txtPTRegNoChlnA", txtCertificateNo.Text)
        ' The challan's period start and end come from the same pickers as the return's
        ' txtPeriodFrom and txtPeriodTo.
        SetCrText(subreport, "txtPeriodFromChln1", tpdtPeriodFrom.Text)
        ' The field named txtPeriodChln1 receives the period end date.
        SetCrText(subreport, "txtPeriodChln1", tpdtPeriodTo.Text)
        ' Name through designation repeat the return's values field for field. The challan copies
        ' have no inputs of their own.
        SetCrText(subreport, "txtNameChln1", txtName.Text)
        SetCrText(subreport, "txtAddress1Chln1", txtAddress1.Text)
        SetCrText(subreport, "txtAddress2Chln1", txtAddress2.Text)
        SetCrText(subreport, "txtDateChln1", tpdtDate.Text)
        SetCrText(subreport, "txtPlaceChln1", TxtProfessionPlace.Text)
        SetCrText(subreport, "txtDesignationChln1", txtDesignation.Text)
        '----------------------------------------------------------------------------
        SetCrText(subreport, "txtPTRegNo2", txtProfessionTaxRegCertfctNo.Text)
        ' Second challan copy. Its fields must be kept in step with the first block above whenever
        ' either one changes.
        SetCrText(subreport, "txtBSTRCNo2", txtBSTRCNO.Text)
        ' Copy 2 repeats the Val tests against the same text boxes instead of reusing results from
        ' copy 1. Each copy's amounts are worked out from the boxes again.
        If Val(txtTaxAmount.Text) = 0 Then
            SetCrText(subreport, "txtTaxAmountChln2", "Nil")
        Else
            SetCrText(subreport, "txtTaxAmountChln2", FormatNumber(Val(txtTaxAmount.Text), 0, False, False, True))
        End If
        If Val(txtInterestAmount.Text) = 0 Then
            SetCrText(subreport, "txtInterestAmountChln2", "Nil")
        Else
            SetCrText(subreport, "txtInterestAmountChln2", FormatNumber(Val(txtInterestAmount.Text), 0, False, False, True))
        End If

        If Val(txtLessExcessPaid.Text) = 0 Then
            SetCrText(subreport, "txtLessTaxPaidChln2", "Nil")
        Else
            SetCrText(subreport, "txtLessTaxPaidChln2", FormatNumber(Val(txtLessExcessPaid.Text), 0, False, False, True))
        End If

        If Val(txtNetAmountPayable.Text) = 0 Then
            SetCrText(subreport, "txtNetAmountChln2", "Nil")
            SetCrText(subreport, "txtTaxRsInFiguresChln2", "Nil")
        Else
            SetCrText(subreport, "txtNetAmountChln2", FormatNumber(Val(txtNetAmountPayable.Text), 0, False, False, True))
            SetCrText(subreport, "txtTaxRsInFiguresChln2", FormatNumber(Val(txtNetAmountPayable.Text), 0, False, False, True))
        End If

        ' Copy 2 takes the certificate number in the object name ending in B, where copy 1 uses
        ' the one ending in A. Both take txtCertificateNo.
        SetCrText(subreport, "txtPTRegNoChlnB", txtCertificateNo.Text)
        SetCrText(subreport, "txtPeriodFromChln2", tpdtPeriodFrom.Text)
        ' txtPeriodChln2, like the matching field in copy 1, receives the period end date.
        SetCrText(subreport, "txtPeriodChln2", tpdtPeriodTo.Text)
        SetCrText(subreport, "txtNameChln2", txtName.Text)
        SetCrText(subreport, "txtAddress1Chln2", txtAddress1.Text)
        SetCrText(subreport, "txtAddress2Chln2", txtAddress2.Text)
        SetCrText(subreport, "txtDateChln2", tpdtDate.Text)
        SetCrText(subreport, "txtPlaceChln2", TxtProfessionPlace.Text)
        ' This is the last per-copy field. The branch field below uses one object name, so it is
        ' set once for the subreport and not once per copy.
        SetCrText(subreport, "txtDesignationChln2", txtDesignation.Text)
        ' Index 0 counts as no branch, the same as no selection (-1). Only entries from index 1
        ' print.
        If cboBranch.SelectedIndex > 0 Then
            ' cboBranch.Text gives the text shown for the selected entry. For example, with
            ' SelectedIndex 2 the third list entry's text is printed. With 0 or -1 the Else branch
            ' runs and nothing is written.
            SetCrText(subreport, "txtBranch", cboBranch.Text)
            ' Suppression is set explicitly in both branches so that the field's visibility
            ' follows the current selection rather than a value left from an earlier fill of the
            ' same report.
            subreport.ReportDefinition.ReportObjects("txtBranch").ObjectFormat.EnableSuppress = False
        Else
            ' While the field is suppressed its text is not updated, and any old branch name it
            ' holds stays hidden.
            subreport.ReportDefinition.ReportObjects("txtBranch").ObjectFormat.EnableSuppress = True
        End If

    End Sub

End Class
