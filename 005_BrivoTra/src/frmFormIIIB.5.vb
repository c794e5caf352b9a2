' Fills a challan report with the return's figures, copies single files between folders, and picks
' which e-return routine to run by financial year. PopulateChalanMTR1 writes each value into three
' same-named report text fields (no suffix, "1", "2") through SetCrText, reading the form's text
' boxes at call time. So those boxes must be filled before it runs. btnEReturn_Click only routes
' to one of two populate routines by the selected year.
Option Strict Off
Option Explicit On

Partial Public Class frmFormIIIB
    Inherits System.Windows.Forms.Form

    Private Sub PopulateChalanMTR1()
        ' Any failing call, such as CDate on text that is not a date, is skipped and the next line
        ' still runs, so that field keeps whatever it held before.
        On Error Resume Next
        SetCrText(crChallanMTR6, "txtGRN", txtGRN.Text)
        SetCrText(crChallanMTR6, "txtGRN1", txtGRN.Text)
        SetCrText(crChallanMTR6, "txtGRN2", txtGRN.Text)
        ' The same fixed character goes into every copy of these check fields and the form ID
        ' fields below; nothing on the form changes it.
        SetCrText(crChallanMTR6, "chkRC1", "ü")
        SetCrText(crChallanMTR6, "chkRC2", "ü")
        SetCrText(crChallanMTR6, "chkRC3", "ü")

        SetCrText(crChallanMTR6, "txtFormID2", "ü")
        SetCrText(crChallanMTR6, "txtFormID21", "ü")
        SetCrText(crChallanMTR6, "txtFormID22", "ü")

        SetCrText(crChallanMTR6, "txtFormDate", mskDate.Text)
        SetCrText(crChallanMTR6, "txtFormDate1", mskDate.Text)
        SetCrText(crChallanMTR6, "txtFormDate2", mskDate.Text)

        SetCrText(crChallanMTR6, "txtDeptId", txtPTRCNo.Text)
        SetCrText(crChallanMTR6, "txtDeptId1", txtPTRCNo.Text)
        SetCrText(crChallanMTR6, "txtDeptId2", txtPTRCNo.Text)

        SetCrText(crChallanMTR6, "txtTIN", txtTIN.Text)
        SetCrText(crChallanMTR6, "txtTIN1", txtTIN.Text)
        SetCrText(crChallanMTR6, "txtTIN2", txtTIN.Text)

        SetCrText(crChallanMTR6, "txtLocation", cboLocPTtaxOff.Text)
        SetCrText(crChallanMTR6, "txtLocation1", cboLocPTtaxOff.Text)
        SetCrText(crChallanMTR6, "txtLocation2", cboLocPTtaxOff.Text)

        SetCrText(crChallanMTR6, "txtName", txtTaxPayerName.Text)
        SetCrText(crChallanMTR6, "txtName1", txtTaxPayerName.Text)
        SetCrText(crChallanMTR6, "txtName2", txtTaxPayerName.Text)

        ' The period printed is the return's period. CDate parses with the current culture.
        SetCrText(crChallanMTR6, "txtFrom", CDate(mskPeriodFrom.Text).ToString("dd/MM/yyyy"))
        SetCrText(crChallanMTR6, "txtFrom1", CDate(mskPeriodFrom.Text).ToString("dd/MM/yyyy"))
        SetCrText(crChallanMTR6, "txtFrom2", CDate(mskPeriodFrom.Text).ToString("dd/MM/yyyy"))

        SetCrText(crChallanMTR6, "txtTo", CDate(mskPeriodTo.Text).ToString("dd/MM/yyyy"))
        SetCrText(crChallanMTR6, "txtTo1", CDate(mskPeriodTo.Text).ToString("dd/MM/yyyy"))
        SetCrText(crChallanMTR6, "txtTo2", CDate(mskPeriodTo.Text).ToString("dd/MM/yyyy"))

        SetCrText(crChallanMTR6, "txtTax", txtTotalTaxPayable.Text)
        SetCrText(crChallanMTR6, "txtTax1", txtTotalTaxPayable.Text)
        SetCrText(crChallanMTR6, "txtTax2", txtTotalTaxPayable.Text)

        ' Val reads the leading number, so blank or non-numeric text gives 0 and prints "Nil".
        ' Otherwise the original text is printed as typed, e.g. "12.50" rather than 12.5.
        SetCrText(crChallanMTR6, "txtInterest", IIf(Val(txtInterestAmount.Text) = 0, "Nil", txtInterestAmount.Text))
        SetCrText(crChallanMTR6, "txtInterest1", IIf(Val(txtInterestAmount.Text) = 0, "Nil", txtInterestAmount.Text))
        SetCrText(crChallanMTR6, "txtInterest2", IIf(Val(txtInterestAmount.Text) = 0, "Nil", txtInterestAmount.Text))

        SetCrText(crChallanMTR6, "txtPanalty", IIf(Val(txtPenalty.Text) = 0, "Nil", txtPenalty.Text))
        SetCrText(crChallanMTR6, "txtPanalty1", IIf(Val(txtPenalty.Text) = 0, "Nil", txtPenalty.Text))
        SetCrText(crChallanMTR6, "txtPanalty2", IIf(Val(txtPenalty.Text) = 0, "Nil", txtPenalty.Text))

        ' Composition and fine are always printed as "Nil"; no form value feeds them.
        SetCrText(crChallanMTR6, "txtComposition", "Nil")
        SetCrText(crChallanMTR6, "txtComposition1", "Nil")
        SetCrText(crChallanMTR6, "txtComposition2", "Nil")

        SetCrText(crChallanMTR6, "txtFine", "Nil")
        SetCrText(crChallanMTR6, "txtFine1", "Nil")
        SetCrText(crChallanMTR6, "txtFine2", "Nil")

        SetCrText(crChallanMTR6, "txtFee", IIf(Val(txtLateFee.Text) = 0, "Nil", txtLateFee.Text))
        SetCrText(crChallanMTR6, "txtFee1", IIf(Val(txtLateFee.Text) = 0, "Nil", txtLateFee.Text))
        SetCrText(crChallanMTR6, "txtFee2", IIf(Val(txtLateFee.Text) = 0, "Nil", txtLateFee.Text))

        SetCrText(crChallanMTR6, "txtAdvanced", IIf(Val(txtExcessPaid.Text) = 0, "Nil", txtExcessPaid.Text))
        SetCrText(crChallanMTR6, "txtAdvanced1", IIf(Val(txtExcessPaid.Text) = 0, "Nil", txtExcessPaid.Text))
        SetCrText(crChallanMTR6, "txtAdvanced2", IIf(Val(txtExcessPaid.Text) = 0, "Nil", txtExcessPaid.Text))

        SetCrText(crChallanMTR6, "txtTotal", IIf(Val(txtNetPayable.Text) = 0, "Nil", txtNetPayable.Text))
        SetCrText(crChallanMTR6, "txtTotal1", IIf(Val(txtNetPayable.Text) = 0, "Nil", txtNetPayable.Text))
        SetCrText(crChallanMTR6, "txtTotal2", IIf(Val(txtNetPayable.Text) = 0, "Nil", txtNetPayable.Text))

        SetCrText(crChallanMTR6, "txtRemark", "")
        SetCrText(crChallanMTR6, "txtRemark", "")
        SetCrText(crChallanMTR6, "txtRemark", "")

        ' The words come from the numeric value of net payable, while the total fields above print
        ' its raw text. A total of 0 therefore prints "Nil" in figures but whatever AmtToWords
        ' gives for 0 in words.
        SetCrText(crChallanMTR6, "txtWord", AmtToWords(Val(txtNetPayable.Text)))
        SetCrText(crChallanMTR6, "txtWord1", AmtToWords(Val(txtNetPayable.Text)))
        SetCrText(crChallanMTR6, "txtWord2", AmtToWords(Val(txtNetPayable.Text)))

        ' Bank and branch are cleared in all three copies, leaving them blank on the printed
        ' challan.
        SetCrText(crChallanMTR6, "txtBank", "")
        SetCrText(crChallanMTR6, "txtBank1", "")
        SetCrText(crChallanMTR6, "txtBank2", "")

        SetCrText(crChallanMTR6, "txtBranch", "")
        SetCrText(crChallanMTR6, "txtBranch1", "")
        SetCrText(crChallanMTR6, "txtBranch2", "")

    End Sub

    ''' <summary>
    ''' Copies one file with the same name from SourcePath to DestPath, joining each folder and name
    ''' with a backslash. Folders passed with a trailing backslash end up doubled. FileCopy raises
    ''' an error if the source is missing.
    ''' </summary>
    Public Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, ByVal strFileName As String)
        FileCopy(SourcePath + "\" + strFileName, DestPath + "\" + strFileName)
    End Sub

    Private Sub btnEReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEReturn.Click
        ' This is a string comparison, which works because years are written as fixed-width
        ' "YYYY-YYYY" text. For example, "2024-2025" runs the newer routine and "2022-2023" runs
        ' the older one.
        If cboFY.Text >= "2023-2024" Then
            PopulatePTReturnFromFY20232024()
        Else
            PopulatePTReturnUptoFY20222023()
        End If
    End Sub


End Class
