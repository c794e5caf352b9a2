' Copies the employee details entered on the form and a contribution grid of twelve monthly rows
' plus a totals row into named text fields of the crAnnualReturn2 report object, one SetCrText
' call per field. PopulateAnnualReturn2 only reads the controls and the grid; it computes nothing,
' so the grid rows and the form fields must already hold their final values before it runs.
' Numeric grid cells go through Val, while the remark cells are passed as raw text. Any exception
' stops the copying at that point and is passed to LogError.
Imports BrivoTra.Errors
Imports BrivoTra.AccManage
Imports BrivoTra.ClsGlobal
Imports BrivoTra.Payroll
Imports BrivoTra.CommPaySheet
Imports BrivoTra.ClsMain
Imports BrivoTra.TPFormMain
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared


Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every report field in one fixed sequence: header fields first, then grid rows 0 to 11,
    ''' then the totals row 12, then the verification date. Fields set before a failure stay set,
    ''' and the fields after it are not touched.
    ''' </summary>
    Private Sub PopulateAnnualReturn2()
        ' Row index into sprContribution_Sheet1. It is set to a literal before each block rather
        ' than incremented in a loop, so each block stands on its own.
        Dim c As Integer

        ' A single Try covers all the assignments, so one bad cell or a short financial-year
        ' string ends the whole method rather than skipping only that field.
        Try
            'Title
            SetCrText(crAnnualReturn2, "txtCurrencyFrom", cboFinancialYear.Text.Substring(0, 4).ToString)
            ' The financial-year text is expected as two four-character years joined by one
            ' separator character. Characters 0 to 3 give the start year and characters 5 to 8
            ' give the end year, and index 4 is skipped. A text shorter than nine characters makes
            ' Substring throw, which jumps to the Catch before any other field is set.
            SetCrText(crAnnualReturn2, "txtCurrencyPeriodTo", cboFinancialYear.Text.Substring(5, 4).ToString)

            ' The prefix and the number are joined with nothing between them, so any separator
            ' must already be part of one of the two text boxes.
            SetCrText(crAnnualReturn2, "txtAccountNo", txtAcNoPrefix.Text & txtAccountNo.Text)
            ' The name, father's name and establishment name are upper-cased for the report, but
            ' the address lines and rates are passed exactly as typed.
            SetCrText(crAnnualReturn2, "txtNameSurname", UCase(cboEmployeeList.Text))
            SetCrText(crAnnualReturn2, "txtFatherName", UCase(txtFatherName.Text))
            SetCrText(crAnnualReturn2, "txtEstablishmentName", UCase(txtEstablishmentName.Text))
            SetCrText(crAnnualReturn2, "txtEsttAddr1", txtEsttAddr1.Text)
            SetCrText(crAnnualReturn2, "txtEsttAddr2", txtEsttAddr2.Text)
            SetCrText(crAnnualReturn2, "txtSatutoryRate", txtStatutoryRate.Text)
            SetCrText(crAnnualReturn2, "txtVoluntaryRate", txtVoluntaryRate.Text)

            ' Two spaces, a slash, two spaces and a slash is the text of the masked box when no
            ' date has been typed. Only that exact text skips the call, so a partly typed date is
            ' still sent.
            If mskLeavingDate.Text <> "  /  /" Then SetCrText(crAnnualReturn2, "txtLeavingDate", mskLeavingDate.Text)
            ' Unlike the leaving date, the reason is sent even when it is empty.
            SetCrText(crAnnualReturn2, "txtReasonForLeaving", mskReasonForLeaving.Text)

            SetCrText(crAnnualReturn2, "txtCertifiedRs", txtCertifiedRs.Text)


            'Wages1
            '---------------------------------------------------------------
            c = 0
            ' Grid row c maps to report fields with suffix c + 1, so row 0 fills txtWages1 to
            ' txtNoOfDays1. Columns 1 to 6 are read and column 0 never is. Val turns empty or
            ' non-numeric text into 0 and reads only up to the first character that is not part of
            ' a number, so "1,250" becomes 1.
            SetCrText(crAnnualReturn2, "txtWages1", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF1", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff1", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund1", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef1", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays1", Val(sprContribution_Sheet1.Cells(c, 6).Text))

            'Wages2
            '---------------------------------------------------------------
            c = 1
            SetCrText(crAnnualReturn2, "txtWages2", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF2", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff2", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund2", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef2", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays2", Val(sprContribution_Sheet1.Cells(c, 6).Text))

            'Wages3
            '---------------------------------------------------------------
            c = 2
            SetCrText(crAnnualReturn2, "txtWages3", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF3", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff3", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund3", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef3", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays3", Val(sprContribution_Sheet1.Cells(c, 6).Text))

            'Wages4
            '---------------------------------------------------------------
            c = 3
            SetCrText(crAnnualReturn2, "txtWages4", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF4", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff4", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund4", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef4", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays4", Val(sprContribution_Sheet1.Cells(c, 6).Text))

            'Wages5
            '---------------------------------------------------------------
            c = 4
            SetCrText(crAnnualReturn2, "txtWages5", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF5", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff5", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund5", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef5", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays5", Val(sprContribution_Sheet1.Cells(c, 6).Text))
            ' Column 7, the remark, is copied only from row 4 onward. Rows 0 to 3 set no txtRemark
            ' field, so their remarks never reach the report.
            SetCrText(crAnnualReturn2, "txtRemark5", sprContribution_Sheet1.Cells(c, 7).Text)

            'Wages 6
            '---------------------------------------------------------------
            c = 5
            ' Row 5 follows the same pattern and fills the fields ending in 6, including its
            ' remark.
            SetCrText(crAnnualReturn2, "txtWages6", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF6", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff6", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund6", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef6", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays6", Val(sprContribution_Sheet1.Cells(c, 6).Text))
            SetCrText(crAnnualReturn2, "txtRemark6", sprContribution_Sheet1.Cells(c, 7).Text)

            'Wages 7
            '---------------------------------------------------------------
            c = 6
            SetCrText(crAnnualReturn2, "txtWages7", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF7", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff7", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund7", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef7", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays7", Val(sprContribution_Sheet1.Cells(c, 6).Text))
            SetCrText(crAnnualReturn2, "txtRemark7", sprContribution_Sheet1.Cells(c, 7).Text)

            'Wages8
            '---------------------------------------------------------------
            c = 7
            SetCrText(crAnnualReturn2, "txtWages8", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF8", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff8", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund8", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef8", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays8", Val(sprContribution_Sheet1.Cells(c, 6).Text))
            SetCrText(crAnnualReturn2, "txtRemark8", sprContribution_Sheet1.Cells(c, 7).Text)

            'Wages9
            '---------------------------------------------------------------
            c = 8
            SetCrText(crAnnualReturn2, "txtWages9", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF9", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff9", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund9", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef9", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays9", Val(sprContribution_Sheet1.Cells(c, 6).Text))
            SetCrText(crAnnualReturn2, "txtRemark9", sprContribution_Sheet1.Cells(c, 7).Text)

            'Wages10
            '---------------------------------------------------------------
            c = 9
            SetCrText(crAnnualReturn2, "txtWages10", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF10", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff10", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund10", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef10", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays10", Val(sprContribution_Sheet1.Cells(c, 6).Text))
            SetCrText(crAnnualReturn2, "txtRemark10", sprContribution_Sheet1.Cells(c, 7).Text)

            'Wages11
            '---------------------------------------------------------------
            c = 10
            SetCrText(crAnnualReturn2, "txtWages11", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF11", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff11", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund11", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef11", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays11", Val(sprContribution_Sheet1.Cells(c, 6).Text))
            SetCrText(crAnnualReturn2, "txtRemark11", sprContribution_Sheet1.Cells(c, 7).Text)

            'Wages12
            '---------------------------------------------------------------
            c = 11
            ' Row 11 is the last monthly row and fills the fields ending in 12. The next block
            ' reads row 12 as totals, so the grid needs at least thirteen rows.
            SetCrText(crAnnualReturn2, "txtWages12", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            SetCrText(crAnnualReturn2, "txtEPF12", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtEPFDiff12", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtPensionFund12", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtRef12", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            SetCrText(crAnnualReturn2, "txtNoOfDays12", Val(sprContribution_Sheet1.Cells(c, 6).Text))
            SetCrText(crAnnualReturn2, "txtRemark12", sprContribution_Sheet1.Cells(c, 7).Text)

            'Total
            '----------------------------------------------------------------------------------------------
            c = 12
            ' The totals are read from grid row 12, not summed here, so that row must already hold
            ' the yearly sums. Columns 1 to 5 map to txtTotal1 to txtTotal5.
            SetCrText(crAnnualReturn2, "txtTotal1", Val(sprContribution_Sheet1.Cells(c, 1).Text))
            ' The columns repeat the monthly layout, so each total lines up under the monthly
            ' field of the same column.
            SetCrText(crAnnualReturn2, "txtTotal2", Val(sprContribution_Sheet1.Cells(c, 2).Text))
            SetCrText(crAnnualReturn2, "txtTotal3", Val(sprContribution_Sheet1.Cells(c, 3).Text))
            SetCrText(crAnnualReturn2, "txtTotal4", Val(sprContribution_Sheet1.Cells(c, 4).Text))
            SetCrText(crAnnualReturn2, "txtTotal5", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            ' This total is the refund column alone.
            SetCrText(crAnnualReturn2, "txtTotal6", Val(sprContribution_Sheet1.Cells(c, 5).Text))
            ' Column 6 is the days column, so this total sums the monthly day counts, assuming row
            ' 12 holds that sum.
            SetCrText(crAnnualReturn2, "txtTotal7", Val(sprContribution_Sheet1.Cells(c, 6).Text))
            ' This reads the same cell as txtTotal4, so the report shows that column-4 value
            ' twice.
            SetCrText(crAnnualReturn2, "txtTotalEPS", Val(sprContribution_Sheet1.Cells(c, 4).Text))

            ' Uses the same empty-mask check as the leaving date, so an untyped verification date
            ' leaves txtDate unset by this method.
            If mskVerificationDate.Text <> "  /  /" Then SetCrText(crAnnualReturn2, "txtDate", mskVerificationDate.Text)
        Catch ex As Exception
            ' Only the message and the method name are passed on. The report is left however far
            ' the copying got, and the caller is not told that it stopped early.
            LogError(ex.Message, "PopulateAnnualReturn2", True)
        End Try
    End Sub


End Class
