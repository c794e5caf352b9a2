' Fills a Crystal Reports withdrawal form for the selected member from the controls on this form.
' PopulateForm19 reads text boxes, check boxes, masked date boxes, three spreadsheet grids and the
' financial-year combo on frmOrganisationIndex. It hands each value to TPFormMain.SetCrText along
' with crFormPFWithdrawal and the name of a report object. The only work done on the values is
' upper-casing, numeric parsing with Val and a few presence checks, so the report reflects
' whatever the controls hold at the moment of the call. The grids and text boxes must be filled,
' and a financial year chosen on frmOrganisationIndex, before this routine runs.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmPfWithdrawalForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes one flat sequence of SetCrText calls, each naming a different report object. The
    ''' exception is txtForm5Sex, which is named twice under mutually exclusive conditions. Because
    ''' of this, the order of the calls does not matter. Several calls are conditional, so when a
    ''' condition fails the matching report object gets no call at all from this routine.
    ''' </summary>
    Private Sub PopulateForm19()
        ' Despite its name, Year holds a zero-based row index into the contribution grid, not a
        ' calendar year. Row r feeds the report objects whose names end in r plus one, so row 0
        ' feeds txtWage1 and row 12 feeds txtWage13.
        Dim Year As Integer
        ' UCase is applied only to names, bank and branch names, and postal address lines. Account
        ' numbers, the establishment and branch address lines, dates and reasons are sent exactly
        ' as typed.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtMemberName", UCase(cboMemberList.Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtFatherName", UCase(txtFathername.Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEstablishmentname", UCase(txtEsttname.Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEsttAddr1", txtEsttAddr1.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEsttAddr2", txtEsttAddr2.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPfAccountNo", txtPfAccountNo.Text)
        ' The string is the name of a report object and is used exactly as spelled, even where it
        ' differs from the control's name. Any change here must match the name in the report, or
        ' the value has nowhere to go.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtLevingDate", txtLeavingDate.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtReasonofLeaving", txtReasonForLeaving.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtAddrName", UCase(txtAddName.Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtAddrFatherName", UCase(txtAddrFatherName.Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPostalAddr1", UCase(txtPostalAddr1.Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPostalAddr2", UCase(txtPostalAddr2.Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPostalAddr3", UCase(txtPostalAddr3.Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPostalPinCode", txtPostalPIN.Text)
        ' An unchecked box sends nothing, and a checked box sends an empty string. The call only
        ' happens when the box is checked; no other text is ever passed for these two objects.
        If chkMO.Checked = True Then TPFormMain.SetCrText(crFormPFWithdrawal, "txtByPostalMO", "")
        If chkAccountPayee.Checked = True Then TPFormMain.SetCrText(crFormPFWithdrawal, "txtByAccountpayee", "")
        ' The savings account number is passed as raw text rather than through Val. This keeps
        ' leading zeros and separators that a numeric parse would drop.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtSBAccountNo", txtSBAccountNO.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtBankName", UCase(txtBankName.Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtBranchName", UCase(txtBranchName.Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtBranchAddr1", txtBranchAddr1.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtBranchAddr2", txtBranchAddr2.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtBranchAddr3", txtBranchAddr3.Text)
        ' The financial-year text is split by position, not by a separator. The first four
        ' characters go to txtFy1 and the last four to txtFy2. For an eight-character value the
        ' two halves cover every character. For a value shorter than four characters, both objects
        ' receive the whole text.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtFy1", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtFy2", Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4))
        ' This begins thirteen blocks that copy grid rows 0 through 12, using columns 1 to 7 of
        ' each row. Column 0 of the contribution grid is not read here. Adding a row means adding
        ' a block with the next index and suffix, and the report must have matching object names.
        Year = 0
        ' Val parses only the leading numeric part of the cell, so the report receives a number.
        ' Empty or non-numeric cells become 0. Val stops at a comma, so a cell holding "1,250"
        ' sends 1, while spaces are skipped, so "1 250" sends 1250.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage1", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF1", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff1", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund1", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        ' Columns 5 and 7 (the remarks) are passed as raw cell text, not through Val, so whatever was typed prints
        ' unchanged.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv1", sprContribution_Sheet1.Cells(Year, 5).Text)
        ' Column 6 also goes through Val. A fractional entry such as "12.5" is therefore passed as
        ' 12.5 rather than being rounded.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday1", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark1", sprContribution_Sheet1.Cells(Year, 7).Text)
        ' Row 1 repeats the same column-to-object pattern as row 0, with the suffix 2. The blocks
        ' for rows 2 through 11 follow the same pattern.
        Year = 1
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage2", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF2", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff2", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund2", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv2", sprContribution_Sheet1.Cells(Year, 5).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday2", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark2", sprContribution_Sheet1.Cells(Year, 7).Text)
        Year = 2
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage3", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF3", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff3", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund3", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv3", sprContribution_Sheet1.Cells(Year, 5).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday3", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark3", sprContribution_Sheet1.Cells(Year, 7).Text)
        Year = 3
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage4", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF4", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff4", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund4", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv4", sprContribution_Sheet1.Cells(Year, 5).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday4", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark4", sprContribution_Sheet1.Cells(Year, 7).Text)
        Year = 4
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage5", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF5", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff5", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund5", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv5", sprContribution_Sheet1.Cells(Year, 5).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday5", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark5", sprContribution_Sheet1.Cells(Year, 7).Text)
        Year = 5
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage6", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF6", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff6", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund6", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv6", sprContribution_Sheet1.Cells(Year, 5).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday6", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark6", sprContribution_Sheet1.Cells(Year, 7).Text)
        Year = 6
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage7", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF7", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff7", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund7", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv7", sprContribution_Sheet1.Cells(Year, 5).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday7", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark7", sprContribution_Sheet1.Cells(Year, 7).Text)
        Year = 7
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage8", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF8", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff8", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund8", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv8", sprContribution_Sheet1.Cells(Year, 5).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday8", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark8", sprContribution_Sheet1.Cells(Year, 7).Text)
        Year = 8
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage9", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF9", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff9", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund9", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv9", sprContribution_Sheet1.Cells(Year, 5).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday9", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark9", sprContribution_Sheet1.Cells(Year, 7).Text)
        Year = 9
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage10", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF10", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff10", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund10", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv10", sprContribution_Sheet1.Cells(Year, 5).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday10", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark10", sprContribution_Sheet1.Cells(Year, 7).Text)
        Year = 10
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage11", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF11", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff11", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund11", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv11", sprContribution_Sheet1.Cells(Year, 5).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday11", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark11", sprContribution_Sheet1.Cells(Year, 7).Text)
        Year = 11
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage12", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF12", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff12", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund12", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRefAdv12", sprContribution_Sheet1.Cells(Year, 5).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday12", Val(sprContribution_Sheet1.Cells(Year, 6).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRemark12", sprContribution_Sheet1.Cells(Year, 7).Text)
        ' The last row is handled differently from the first twelve. Only wage, EPF, EPF
        ' difference, pension fund and day count are sent, and columns 5 and 7 of row 12 are never
        ' read. Any text in those two cells does not reach the report.
        Year = 12
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtWage13", Val(sprContribution_Sheet1.Cells(Year, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPF13", Val(sprContribution_Sheet1.Cells(Year, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEPFDiff13", Val(sprContribution_Sheet1.Cells(Year, 3).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPensionFund13", Val(sprContribution_Sheet1.Cells(Year, 4).Text))
        ' As in the other rows, the day count is parsed with Val. This call closes the grid
        ' section of the routine.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNoOfday13", Val(sprContribution_Sheet1.Cells(Year, 6).Text))

        ' Only the first row of the Form 5 grid is read, so the report shows at most one entry
        ' from that grid. Columns 0 to 8 map to account number, name, father's name, birth date,
        ' age, sex, a date, total period and remarks.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm5AccNo", sprForm5_Sheet1.Cells(0, 0).Text)
        ' Unlike most of their neighbours, these two report object names have no "txt" prefix.
        ' They must be kept exactly as written to match the report.
        TPFormMain.SetCrText(crFormPFWithdrawal, "Form5EmpName", UCase(sprForm5_Sheet1.Cells(0, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm5FatherName", UCase(sprForm5_Sheet1.Cells(0, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "Form5DOB", sprForm5_Sheet1.Cells(0, 3).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm5Age", sprForm5_Sheet1.Cells(0, 4).Text)
        ' Column 5 is translated to a single letter. "Female" sends F and "Male" sends M. Any
        ' other text, including an empty cell, leads to no call for txtForm5Sex.
        If sprForm5_Sheet1.Cells(0, 5).Text = "Female" Then TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm5Sex", "F")
        If sprForm5_Sheet1.Cells(0, 5).Text = "Male" Then TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm5Sex", "M")
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm5Date1", sprForm5_Sheet1.Cells(0, 6).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm5TotalPeriod", sprForm5_Sheet1.Cells(0, 7).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm5Remarks", sprForm5_Sheet1.Cells(0, 8).Text)
        ' As with the Form 5 grid, only row 0 of the Form 10 grid is read, using columns 0 to 5 in
        ' order. The names are upper-cased; the dates, reasons and remarks are sent as typed.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm10AccNo", sprForm10_Sheet1.Cells(0, 0).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm10EmpName", UCase(sprForm10_Sheet1.Cells(0, 1).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm10FatherName", UCase(sprForm10_Sheet1.Cells(0, 2).Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm10LeavingDate", sprForm10_Sheet1.Cells(0, 3).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm10ReasonOfLeavingService", sprForm10_Sheet1.Cells(0, 4).Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtForm10Remarks", sprForm10_Sheet1.Cells(0, 5).Text)
        ' "  /  /" is the empty mask's text as compared here. A date is therefore sent only once
        ' something has been typed into the box. A partly filled value, such as "12/  /", differs
        ' from the empty text and is still sent.
        If mskInformationDate.Text <> "  /  /" Then TPFormMain.SetCrText(crFormPFWithdrawal, "txtInformationDate", mskInformationDate.Text)
        ' The designation is upper-cased like the names earlier in the routine. The enclosure text
        ' on the next line is sent unchanged.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtInformationDesignation", UCase(txtEmployerDesignation.Text))
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtEncl", txtEncl.Text)
        If mskNonemployementDeclarationDate.Text <> "  /  /" Then TPFormMain.SetCrText(crFormPFWithdrawal, "txtNonemployementDate", mskNonemployementDeclarationDate.Text)
        ' Report objects numbered 1 and 2 take their values from text boxes with no suffix and
        ' with suffix 1. The same offset applies to txtPassedpay1 and txtPassedPay2 further down.
        ' Keep the pairs aligned if any of these controls is renamed.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtAdvancedRs1", txtAdvancedRs.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtAdvancedRs2", txtAdvancedRs1.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtSRO", txtSRO.Text)
        ' The amounts, numbers and section entries from here on are sent as raw text without Val.
        ' Any formatting typed by the user reaches the report as is.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtRs1", txtUnderRs.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPINo", txtPINo.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtMONo", txtMoAccountNo.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtSection", txtSection.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPassedpay1", txtpassedRs.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtPassedPay2", txtPassedRs1.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtMoCommissioner", txtMOCommissioner.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtNetMoAmt", txtNetAmountPaidByMO.Text)
        ' Like the other masked dates, the money order date is sent only when its box differs from
        ' the empty mask text.
        If mskMODate.Text <> "  /  /" Then TPFormMain.SetCrText(crFormPFWithdrawal, "txtMoDate", mskMODate.Text)
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtChqNo", txtChqNo.Text)
        ' The cheque date follows the same empty-mask rule as the other masked dates. The cheque
        ' number on the previous line is always sent, even when empty.
        If mskChqDate.Text <> "  /  /" Then TPFormMain.SetCrText(crFormPFWithdrawal, "txtChqDate", mskChqDate.Text)
        ' This is the last field sent, and the routine returns nothing. Any printing or display of
        ' the report has to happen after this call, elsewhere in the program.
        TPFormMain.SetCrText(crFormPFWithdrawal, "txtDebtItemNo", txtDebtItemNo.Text)
    End Sub


End Class
