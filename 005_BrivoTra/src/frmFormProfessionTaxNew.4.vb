' Fills the profession tax report held in TPFormMain.crFormProfession, and the challan subreport
' inside it, with the values currently entered on this form. One method does all the work. It
' reads text boxes, date pickers, a branch combo and two grid sheets, and passes each value with a
' report object name to TPFormMain.SetCrText. Every count and amount follows one rule: a value
' that Val reads as 0 prints as Nil, and any other value is rounded to a whole number with digit
' grouping. The method neither loads nor shows the report, so crFormProfession must already hold
' it when this runs.
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmFormProfessionTaxNew
    Inherits System.Windows.Forms.Form
#Region "My Functions"
#Region "Populate Form Profession Report"
    ''' <summary>
    ''' Writes to the report in a fixed order: header numbers, the employment grid, the summary
    ''' amounts, the amount in words, the party and period details, the monthly grid, and last the
    ''' two challan copies. Nothing is returned and no control on the form is changed; the only
    ''' effect is through the calls into TPFormMain. The values are read from the controls at the
    ''' moment of the call, so the report matches the form only if this runs after the last edit.
    ''' </summary>
    Private Sub PopulateFormProfessionTax()
        ' On Error Resume Next covers the whole method. Any statement that raises a runtime error
        ' is skipped, and execution continues with the next one. A report object name with no
        ' match, an unreadable grid cell or a CLng overflow therefore leaves that one field unset
        ' without stopping the rest, and the caller gets no sign that anything was skipped.
        On Error Resume Next

        ' The registration certificate box txtProfessionTaxRegCertfctNo feeds
        ' txtProfessionCertificateNo1. Further down, txtProfessionCertificateNo takes
        ' txtCertificateNo instead. The two report fields come from different controls, so keep
        ' each pairing as it is when renaming either one.
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtProfessionCertificateNo1", txtProfessionTaxRegCertfctNo.Text)

        ' Text values like this one are copied exactly as typed, with no Nil substitution and no
        ' formatting. Only grid cells and the four amount boxes go through the zero test.
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtBSTRCNo", txtBSTRCNO.Text)
        ' Rows 0 to 4 of sprTaxesOnEmployments_Sheet1 map to report fields numbered 1 to 5. Column
        ' 2 goes to txtNoOfEmployees and column 3 to txtAmtTaxDeducted; columns 0 and 1 are never
        ' read. Val turns the cell value into a Double, and a cell holding non-numeric text also
        ' gives 0. On the report such a cell therefore shows Nil, the same as a real zero.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(0, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNoOfEmployees1", "Nil")
        Else
            ' FormatNumber is asked for 0 decimal places, no forced leading digit, a minus sign
            ' rather than parentheses for negatives, and digit grouping. A cell holding 12345.6
            ' prints as 12,346 under a culture that groups with commas, and -1500 prints as
            ' -1,500.
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNoOfEmployees1", FormatNumber((Val(sprTaxesOnEmployments_Sheet1.Cells(0, 2).Value)), 0, TriState.False, TriState.False, TriState.True))
        End If

        ' The amount column uses the same rule. The zero test looks at the unrounded Val result,
        ' so a value such as 0.4 is not zero and goes to FormatNumber instead of printing Nil.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(0, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAmtTaxDeducted1", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAmtTaxDeducted1", FormatNumber((Val(sprTaxesOnEmployments_Sheet1.Cells(0, 3).Value)), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Each later row repeats the same pair of tests, with the row index and the field number
        ' both stepped by one. Row 1 here feeds the fields ending in 2.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(1, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNoOfEmployees2", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNoOfEmployees2", FormatNumber((Val(sprTaxesOnEmployments_Sheet1.Cells(1, 2).Value)), 0, TriState.False, TriState.False, TriState.True))
        End If


        If Val(sprTaxesOnEmployments_Sheet1.Cells(1, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAmtTaxDeducted2", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAmtTaxDeducted2", FormatNumber((Val(sprTaxesOnEmployments_Sheet1.Cells(1, 3).Value)), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Row 2 feeds the fields ending in 3.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(2, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNoOfEmployees3", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNoOfEmployees3", FormatNumber((Val(sprTaxesOnEmployments_Sheet1.Cells(2, 2).Value)), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAmtTaxDeducted3", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAmtTaxDeducted3", FormatNumber((Val(sprTaxesOnEmployments_Sheet1.Cells(2, 3).Value)), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Row 3 feeds the fields ending in 4, and row 4 below feeds those ending in 5. A grid row
        ' beyond index 4 never reaches the report unless another pair of blocks is added.
        If Val(sprTaxesOnEmployments_Sheet1.Cells(3, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNoOfEmployees4", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNoOfEmployees4", FormatNumber((Val(sprTaxesOnEmployments_Sheet1.Cells(3, 2).Value)), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAmtTaxDeducted4", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAmtTaxDeducted4", FormatNumber((Val(sprTaxesOnEmployments_Sheet1.Cells(3, 3).Value)), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprTaxesOnEmployments_Sheet1.Cells(4, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNoOfEmployees5", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNoOfEmployees5", FormatNumber((Val(sprTaxesOnEmployments_Sheet1.Cells(4, 2).Value)), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAmtTaxDeducted5", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAmtTaxDeducted5", FormatNumber((Val(sprTaxesOnEmployments_Sheet1.Cells(4, 3).Value)), 0, TriState.False, TriState.False, TriState.True))
        End If

        ' The four summary amounts come from text boxes, not the grid. Val reads only the leading
        ' number in the text, so "1500abc" gives 1500 and "abc" gives 0, which prints as Nil.
        ' Grouped input stops at the comma: "1,500" gives 1, which then prints as 1.
        If Val(txtTaxAmount.Text) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTaxAmount1", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTaxAmount1", FormatNumber(Val(txtTaxAmount.Text), 0, TriState.False, TriState.False, TriState.True))
        End If

        ' Interest follows the same Nil or whole-number rule. All four summary amounts are written
        ' again under Chln names into both challan copies below, so any change to the rule here
        ' has to be repeated there.
        If Val(txtInterestAmount.Text) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtInterestAmt", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtInterestAmt", FormatNumber(Val(txtInterestAmount.Text), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' txtLessExcessPaid feeds a report field spelled txtLessExcessTaxPaid; report object names
        ' do not always match control names. If a name has no match in the report, any error that
        ' follows is passed over by On Error Resume Next.
        If Val(txtLessExcessPaid.Text) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtLessExcessTaxPaid", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtLessExcessTaxPaid", FormatNumber(Val(txtLessExcessPaid.Text), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' The net amount goes to two fields, txtNetAmountPayble and txtNetAmountPayble2, spelled
        ' as written here. Because one test drives both, they always get the same text: both Nil
        ' or both the same figure.
        If Val(txtNetAmountPayable.Text) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNetAmountPayble", "Nil")
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNetAmountPayble2", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNetAmountPayble", FormatNumber(Val(txtNetAmountPayable.Text), 0, TriState.False, TriState.False, TriState.True))
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtNetAmountPayble2", FormatNumber(Val(txtNetAmountPayable.Text), 0, TriState.False, TriState.False, TriState.True))
        End If


        ' The amount in words has no zero test, so it is computed even when the figures above
        ' print Nil. CLng rounds the Val result to the nearest whole number, with ties going to
        ' the even number. So 1234.5 becomes 1234 and 1235.5 becomes 1236 before AmtToWords sees
        ' it. A value outside the Long range raises an overflow, and this whole statement is then
        ' skipped.
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalAmountInWords", TPFormMain.AmtToWords(CLng(Val(txtNetAmountPayable.Text))))
        ' The second words field repeats the same conversion and call instead of reusing a
        ' variable. AmtToWords therefore runs twice on the same input, and both fields get what it
        ' returns for that number.
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalAmountInWords2", TPFormMain.AmtToWords(CLng(Val(txtNetAmountPayable.Text))))

        ' The party and period details are copied as the controls display them. For the tpdt date
        ' controls that means their Text in whatever display format they use; no date is parsed or
        ' checked here.
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtProfessionCertificateNo", txtCertificateNo.Text)
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtPeriodFrom", tpdtPeriodFrom.Text)
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtPeriodTo", tpdtPeriodTo.Text)
        ' Name and both address lines are copied verbatim. The same controls feed txtNameChln and
        ' the txtAddress Chln fields in each challan copy, so all three places always agree.
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtName", txtName.Text)
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAddress1", txtAddress1.Text)
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtAddress2", txtAddress2.Text)
        ' Date, place and designation are also written into both challan copies later, under names
        ' ending Chln1 and Chln2.
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDate", tpdtDate.Text)
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtPlace", TxtProfessionPlace.Text)
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDesignation", txtDesignation.Text)
        ' txtDateFrom and txtDatedTo are set only on the main report. The challan copies receive
        ' the period fields but not these two dates.
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDateFrom", tpdtDatedfrom.Text)
        TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDatedTo", tpdtDatedto.Text)
        ' The monthly grid sprEmployeeMonthly_Sheet1 is read as twelve rows, 0 to 11, of five
        ' columns, 0 to 4. Column 0 goes to fields starting txtDontExcees2500, column 1 to
        ' txt2500To3500, column 2 to txt3500To5000, column 3 to txt5000To10000 and column 4 to
        ' txtExceed10000. The row decides the suffix, here A for row 0.
        If Val(sprEmployeeMonthly_Sheet1.Cells(0, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500A", "Nil")
        Else
            ' Every monthly cell uses the same FormatNumber call as the employment grid, so 2500
            ' prints as 2,500 under comma grouping and a fraction is rounded away.
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500A", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(0, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(0, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500A", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500A", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(0, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(0, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000A", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000A", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(0, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(0, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000A", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000A", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(0, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(0, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000A", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000A", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(0, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Row 1 uses the suffix M in all five columns. Each later row has its own suffix, so
        ' adding, removing or reordering grid rows means editing the matching block of five.
        If Val(sprEmployeeMonthly_Sheet1.Cells(1, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500M", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500M", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(1, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(1, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500M", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500M", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(1, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(1, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000M", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000M", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(1, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(1, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000M", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000M", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(1, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(1, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000M", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000M", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(1, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Row 2 uses the suffix Jn in all five columns.
        If Val(sprEmployeeMonthly_Sheet1.Cells(2, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Jn", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Jn", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(2, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(2, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Jn", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Jn", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(2, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(2, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Jn", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Jn", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(2, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(2, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Jn", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Jn", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(2, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(2, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Jn", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Jn", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(2, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Row 3's suffix varies by column. Columns 0, 2 and 3 use Jl, column 1 uses Jul, and
        ' column 4 uses JuL. These strings are matched against the report's object names, so check
        ' the report before changing their spelling or case.
        If Val(sprEmployeeMonthly_Sheet1.Cells(3, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Jl", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Jl", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(3, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(3, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Jul", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Jul", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(3, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(3, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Jl", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Jl", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(3, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(3, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Jl", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Jl", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(3, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(3, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000JuL", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000JuL", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(3, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Row 4 uses the suffix Aug in all five columns.
        If Val(sprEmployeeMonthly_Sheet1.Cells(4, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Aug", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Aug", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(4, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(4, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Aug", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Aug", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(4, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(4, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Aug", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Aug", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(4, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(4, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Aug", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Aug", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(4, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(4, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Aug", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Aug", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(4, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Row 5 uses the suffix S in all five columns.
        If Val(sprEmployeeMonthly_Sheet1.Cells(5, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500S", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500S", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(5, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(5, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500S", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500S", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(5, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(5, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000S", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000S", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(5, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(5, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000S", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000S", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(5, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(5, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000S", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000S", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(5, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Row 6 uses the suffix Oct in all five columns.
        If Val(sprEmployeeMonthly_Sheet1.Cells(6, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Oct", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Oct", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(6, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(6, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Oct", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Oct", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(6, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(6, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Oct", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Oct", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(6, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(6, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Oct", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Oct", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(6, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(6, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Oct", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Oct", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(6, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Row 7 uses Nov, and rows 8 to 11 below continue with Dec, Jan, Feb and Mar, each across
        ' all five columns.
        If Val(sprEmployeeMonthly_Sheet1.Cells(7, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Nov", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Nov", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(7, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(7, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Nov", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Nov", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(7, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(7, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Nov", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Nov", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(7, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(7, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Nov", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Nov", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(7, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(7, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Nov", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Nov", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(7, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(8, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Dec", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Dec", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(8, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(8, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Dec", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Dec", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(8, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(8, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Dec", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Dec", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(8, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(8, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Dec", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Dec", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(8, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(8, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Dec", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Dec", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(8, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(9, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Jan", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Jan", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(9, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(9, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Jan", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Jan", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(9, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(9, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Jan", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Jan", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(9, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(9, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Jan", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Jan", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(9, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(9, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Jan", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Jan", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(9, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(10, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Feb", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Feb", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(10, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(10, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Feb", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Feb", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(10, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(10, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Feb", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Feb", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(10, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(10, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Feb", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Feb", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(10, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(10, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Feb", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Feb", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(10, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Row 11, suffix Mar, is the last row whose cells go to per-row fields. Row 12 is handled
        ' differently below.
        If Val(sprEmployeeMonthly_Sheet1.Cells(11, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Mar", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtDontExcees2500Mar", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(11, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(11, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Mar", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt2500To3500Mar", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(11, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(11, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Mar", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt3500To5000Mar", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(11, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(11, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Mar", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txt5000To10000Mar", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(11, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(11, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Mar", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtExceed10000Mar", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(11, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Row 12's five columns go to txtTotalNoEmployees1 to txtTotalNoEmployees5 in column
        ' order. The values are read from the grid as they stand and are not summed from rows 0 to
        ' 11 here, so whatever row 12 holds is what prints.
        If Val(sprEmployeeMonthly_Sheet1.Cells(12, 0).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalNoEmployees1", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalNoEmployees1", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(12, 0).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(12, 1).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalNoEmployees2", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalNoEmployees2", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(12, 1).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(12, 2).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalNoEmployees3", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalNoEmployees3", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(12, 2).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(sprEmployeeMonthly_Sheet1.Cells(12, 3).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalNoEmployees4", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalNoEmployees4", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(12, 3).Value), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' Column 4 of row 12 is the last field on the main report. Everything after this writes to
        ' the challan subreport.
        If Val(sprEmployeeMonthly_Sheet1.Cells(12, 4).Value) = 0 Then
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalNoEmployees5", "Nil")
        Else
            TPFormMain.SetCrText(TPFormMain.crFormProfession, "txtTotalNoEmployees5", FormatNumber(Val(sprEmployeeMonthly_Sheet1.Cells(12, 4).Value), 0, TriState.False, TriState.False, TriState.True))
        End If

        'Populate Challan Report 

        Dim Report As CrystalDecisions.CrystalReports.Engine.SubreportObject
        ' The challan is a subreport inside crFormProfession and needs its own ReportDocument.
        ' Writes to the main report's objects do not set its fields, so every value is written
        ' again under the subreport's own names.
        Dim Rptdocument1 As CrystalDecisions.CrystalReports.Engine.ReportDocument

        ' ReportObjects is looked up by the object name Subreport1, and the result is cast to
        ' SubreportObject, the type made available by the Imports at the top. If no object has
        ' that name or it is not a subreport, the error is passed over and Report stays Nothing.
        ' Every Rptdocument1 call below then also fails and is skipped, leaving the challan
        ' unfilled with no message.
        Report = CType(TPFormMain.crFormProfession.ReportDefinition.ReportObjects("Subreport1"), SubreportObject)
        ' OpenSubreport takes the subreport name ChallanForTreasury.rpt and returns the
        ' ReportDocument for it. All remaining writes in the method go through that document.
        Rptdocument1 = Report.OpenSubreport("ChallanForTreasury.rpt")

        ' The challan holds two copies of the same data. The first copy uses fields ending in 1,
        ' Chln1 or ChlnA; the second starts at txtPTRegNo2 and uses fields ending in 2, Chln2 or
        ' ChlnB. Both copies read the same controls with the same rules, so their contents always
        ' match.
        TPFormMain.SetCrText(Rptdocument1, "txtPTRegNo1", txtProfessionTaxRegCertfctNo.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtBSTRCNo1", txtBSTRCNO.Text)
        ' The challan amounts use the same Nil or whole-number rule as the main report, read from
        ' the same four text boxes.
        If Val(txtTaxAmount.Text) = 0 Then
            TPFormMain.SetCrText(Rptdocument1, "txtTaxAmountChln1", "Nil")
        Else
            TPFormMain.SetCrText(Rptdocument1, "txtTaxAmountChln1", FormatNumber(Val(txtTaxAmount.Text), 0, TriState.False, TriState.False, TriState.True))
        End If

        ' Interest and the excess paid amount follow the same test, each with its own Nil.
        If Val(txtInterestAmount.Text) = 0 Then
            TPFormMain.SetCrText(Rptdocument1, "txtInterestAmountChln1", "Nil")
        Else
            TPFormMain.SetCrText(Rptdocument1, "txtInterestAmountChln1", FormatNumber(Val(txtInterestAmount.Text), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(txtLessExcessPaid.Text) = 0 Then
            TPFormMain.SetCrText(Rptdocument1, "txtLessTaxPaidChln1", "Nil")
        Else
            TPFormMain.SetCrText(Rptdocument1, "txtLessTaxPaidChln1", FormatNumber(Val(txtLessExcessPaid.Text), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' As on the main report, one test on the net amount drives two fields, the net amount and
        ' the figures field. They print Nil together or the same grouped number together.
        If Val(txtNetAmountPayable.Text) = 0 Then
            TPFormMain.SetCrText(Rptdocument1, "txtNetAmountChln1", "Nil")
            TPFormMain.SetCrText(Rptdocument1, "txtTaxRsInFiguresChln1", "Nil")
        Else
            TPFormMain.SetCrText(Rptdocument1, "txtNetAmountChln1", FormatNumber(Val(txtNetAmountPayable.Text), 0, TriState.False, TriState.False, TriState.True))
            TPFormMain.SetCrText(Rptdocument1, "txtTaxRsInFiguresChln1", FormatNumber(Val(txtNetAmountPayable.Text), 0, TriState.False, TriState.False, TriState.True))
        End If


        ' The words fields are set only here, named Chln1 and Chln2; the second copy's block below
        ' has no words line of its own. As above, CLng rounds ties to even, no Nil test applies,
        ' and an out-of-range value skips the statement.
        TPFormMain.SetCrText(Rptdocument1, "txtRupeesWordsChln1", TPFormMain.AmtToWords(CLng(Val(txtNetAmountPayable.Text))))
        TPFormMain.SetCrText(Rptdocument1, "txtRupeesWordsChln2", TPFormMain.AmtToWords(CLng(Val(txtNetAmountPayable.Text))))

        ' txtCertificateNo feeds txtPTRegNoChlnA, while txtPTRegNo1 above takes
        ' txtProfessionTaxRegCertfctNo. This matches the split between the two certificate fields
        ' on the main report.
        TPFormMain.SetCrText(Rptdocument1, "txtPTRegNoChlnA", txtCertificateNo.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtPeriodFromChln1", tpdtPeriodFrom.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtPeriodChln1", tpdtPeriodTo.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtNameChln1", txtName.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtAddress1Chln1", txtAddress1.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtAddress2Chln1", txtAddress2.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtDateChln1", tpdtDate.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtPlaceChln1", TxtProfessionPlace.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtDesignationChln1", txtDesignation.Text)


        ' The second challan copy begins here. It uses the same controls and rules as the first,
        ' with field names ending 2, Chln2 or ChlnB.
        TPFormMain.SetCrText(Rptdocument1, "txtPTRegNo2", txtProfessionTaxRegCertfctNo.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtBSTRCNo2", txtBSTRCNO.Text)
        ' The tax amount is tested again rather than reusing the first copy's result. Because the
        ' input has not changed, both copies get the same text.
        If Val(txtTaxAmount.Text) = 0 Then
            TPFormMain.SetCrText(Rptdocument1, "txtTaxAmountChln2", "Nil")
        Else
            TPFormMain.SetCrText(Rptdocument1, "txtTaxAmountChln2", FormatNumber(Val(txtTaxAmount.Text), 0, TriState.False, TriState.False, TriState.True))
        End If

        If Val(txtInterestAmount.Text) = 0 Then
            TPFormMain.SetCrText(Rptdocument1, "txtInterestAmountChln2", "Nil")
        Else
            TPFormMain.SetCrText(Rptdocument1, "txtInterestAmountChln2", FormatNumber(Val(txtInterestAmount.Text), 0, TriState.False, TriState.False, TriState.True))
        End If
        If Val(txtLessExcessPaid.Text) = 0 Then
            TPFormMain.SetCrText(Rptdocument1, "txtLessTaxPaidChln2", "Nil")
        Else
            TPFormMain.SetCrText(Rptdocument1, "txtLessTaxPaidChln2", FormatNumber(Val(txtLessExcessPaid.Text), 0, TriState.False, TriState.False, TriState.True))
        End If
        ' The net amount figures for the second copy follow the same shared test as the first
        ' copy.
        If Val(txtNetAmountPayable.Text) = 0 Then
            TPFormMain.SetCrText(Rptdocument1, "txtNetAmountChln2", "Nil")
            TPFormMain.SetCrText(Rptdocument1, "txtTaxRsInFiguresChln2", "Nil")
        Else
            TPFormMain.SetCrText(Rptdocument1, "txtNetAmountChln2", FormatNumber(Val(txtNetAmountPayable.Text), 0, TriState.False, TriState.False, TriState.True))
            TPFormMain.SetCrText(Rptdocument1, "txtTaxRsInFiguresChln2", FormatNumber(Val(txtNetAmountPayable.Text), 0, TriState.False, TriState.False, TriState.True))
        End If

        ' As in the first copy, txtCertificateNo feeds the ChlnB registration field, and the
        ' period, name, address, date, place and designation follow in the same order.
        TPFormMain.SetCrText(Rptdocument1, "txtPTRegNoChlnB", txtCertificateNo.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtPeriodFromChln2", tpdtPeriodFrom.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtPeriodChln2", tpdtPeriodTo.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtNameChln2", txtName.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtAddress1Chln2", txtAddress1.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtAddress2Chln2", txtAddress2.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtDateChln2", tpdtDate.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtPlaceChln2", TxtProfessionPlace.Text)
        TPFormMain.SetCrText(Rptdocument1, "txtDesignationChln2", txtDesignation.Text)
        ' The branch prints only when cboBranch.SelectedIndex is above 0. Both index 0, the first
        ' list entry, and -1, no selection, take the Else path. So whatever sits first in the list
        ' is never printed on the challan.
        If cboBranch.SelectedIndex > 0 Then
            TPFormMain.SetCrText(Rptdocument1, "txtBranch", cboBranch.Text)
            ' Both paths set EnableSuppress explicitly, so the field's visibility follows the
            ' current selection rather than any earlier state of the report object.
            Rptdocument1.ReportDefinition.ReportObjects.Item("txtBranch").ObjectFormat.EnableSuppress = False
        Else
            ' In this path the txtBranch text is left as it was, and only its suppression flag
            ' changes, which hides the object on the challan.
            Rptdocument1.ReportDefinition.ReportObjects.Item("txtBranch").ObjectFormat.EnableSuppress = True
        End If

    End Sub
#End Region
#End Region
End Class
