' Copies an annual return from this form onto the output object held by TPFormMain.crForm6A, one
' named text field at a time. Header values come from the form's text boxes. Twelve rows of the
' remittance grid are then copied in order, and grid row N fills the fields ending in N+1. Each
' value is passed to TPFormMain.SetCrText as a string under a fixed field name, so the form and
' the target's field names must stay in step. Option Strict Off lets cell values typed as Object
' reach Val and other calls without explicit casts.
Option Strict Off
Option Explicit On
Partial Public Class PFAnnualReturn1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reads the current control values and grid cells and pushes them into crForm6A. It returns
    ''' nothing and changes nothing on this form, so calling it again simply rewrites every field
    ''' from the current state. Anything that shows or prints crForm6A must call it first, or the
    ''' target still holds whatever was set earlier.
    ''' </summary>
    Private Sub PopulateForm6A()
        Try
            ' Zero-based grid row index. Row 0 feeds the fields ending in 1, up to row 11 feeding
            ' the fields ending in 12.
            Dim Row As Integer
            ' The period bounds are taken from the masked boxes' Text exactly as displayed, mask
            ' formatting included, with no date parsing.
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtCurrencyFrom", mskAnnualReturnFrom.Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtCurrencyTo", mskAnnualReturnTo.Text)
            ' Only the name is upper-cased, and only in the output. The text box keeps the casing
            ' the user typed, while the address lines below keep their original case.
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtEstablishmentName", UCase(txtEstablishmentName.Text))
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtEsttAddr1", txtEsttAddr1.Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtEsttAddr2", txtEsttaddr2.Text)
            ' The field names on the left must match the target's fields exactly. Several differ
            ' in spelling from the controls that feed them, such as txtContributionRate being
            ' filled from txtStatutoryRate.
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtContributionRate", txtStatutoryRate.Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtCodeNo", txtCodeNo.Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtNoOfMembers", txtNoOfMember.Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtRemittance", txtRemittances.Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAdmCharges", txtADMCharges.Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAggragateContribution", txtAggrgateContributions.Text)

            ' Each block below uses the same column layout. Column 0 holds the month as display
            ' text, columns 1 to 5 are rounded numbers, and column 6 holds the date as display
            ' text.
            Row = 0

            ' Text gives the cell's formatted display string rather than its raw Value, so a month
            ' shows as it appears in the grid.
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth1", sprRemitances_Sheet1.Cells(Row, 0).Text)
            ' Val reads leading numeric characters and stops at the first one it cannot use, so
            ' "1200.6" gives 1200.6 and then rounds to 1201. It stops at the comma in "1,200" and
            ' yields 1, and text with no leading digits yields 0. Math.Round with no mode rounds
            ' halves to even, so 2.5 gives 2 and 3.5 gives 4. The result is a whole number, and
            ' ToString writes it without decimals.
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo1", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo1", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo1", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo1", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo1", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            ' Like the month, the date is copied as display text with no parsing.
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate1", sprRemitances_Sheet1.Cells(Row, 6).Text)

            ' Second grid row. The same seven columns map to fields with suffix 2.
            Row = 1

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth2", sprRemitances_Sheet1.Cells(Row, 0).Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo2", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo2", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo2", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo2", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo2", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate2", sprRemitances_Sheet1.Cells(Row, 6).Text)

            ' Third grid row, mapped to suffix 3. The numeric columns again go through Val and
            ' Math.Round, so blank cells print as 0.
            Row = 2

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth3", sprRemitances_Sheet1.Cells(Row, 0).Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo3", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo3", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo3", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo3", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo3", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate3", sprRemitances_Sheet1.Cells(Row, 6).Text)

            ' Fourth grid row, mapped to suffix 4.
            Row = 3

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth4", sprRemitances_Sheet1.Cells(Row, 0).Text)

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo4", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo4", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo4", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo4", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo4", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate4", sprRemitances_Sheet1.Cells(Row, 6).Text)

            ' Fifth grid row, mapped to suffix 5.
            Row = 4

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth5", sprRemitances_Sheet1.Cells(Row, 0).Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo5", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo5", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo5", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo5", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo5", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate5", sprRemitances_Sheet1.Cells(Row, 6).Text)

            ' Sixth grid row, mapped to suffix 6.
            Row = 5

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth6", sprRemitances_Sheet1.Cells(Row, 0).Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo6", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo6", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo6", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo6", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo6", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate6", sprRemitances_Sheet1.Cells(Row, 6).Text)

            ' Seventh grid row, mapped to suffix 7.
            Row = 6

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth7", sprRemitances_Sheet1.Cells(Row, 0).Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo7", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo7", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo7", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo7", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo7", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate7", sprRemitances_Sheet1.Cells(Row, 6).Text)

            ' Eighth grid row, mapped to suffix 8.
            Row = 7

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth8", sprRemitances_Sheet1.Cells(Row, 0).Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo8", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo8", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo8", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo8", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo8", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate8", sprRemitances_Sheet1.Cells(Row, 6).Text)

            ' Ninth grid row, mapped to suffix 9.
            Row = 8

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth9", sprRemitances_Sheet1.Cells(Row, 0).Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo9", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo9", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo9", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo9", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo9", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate9", sprRemitances_Sheet1.Cells(Row, 6).Text)

            ' Tenth grid row, mapped to suffix 10.
            Row = 9

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth10", sprRemitances_Sheet1.Cells(Row, 0).Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo10", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo10", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo10", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo10", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo10", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate10", sprRemitances_Sheet1.Cells(Row, 6).Text)

            ' Eleventh grid row, mapped to suffix 11.
            Row = 10

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth11", sprRemitances_Sheet1.Cells(Row, 0).Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo11", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo11", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo11", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo11", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo11", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate11", sprRemitances_Sheet1.Cells(Row, 6).Text)

            ' Twelfth and last grid row, mapped to suffix 12. Grid rows after index 11 are never
            ' read. A thirteenth row would need both a new block here and matching fields in the
            ' target.
            Row = 11

            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtMonth12", sprRemitances_Sheet1.Cells(Row, 0).Text)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtAccNo12", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 1).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt10AccNo12", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 2).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt2AccNo12", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 3).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt21AccNo12", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 4).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txt22AccNo12", Math.Round(Val(sprRemitances_Sheet1.Cells(Row, 5).Value)).ToString)
            TPFormMain.SetCrText(TPFormMain.crForm6A, "txtDate12", sprRemitances_Sheet1.Cells(Row, 6).Text)
        Catch ex As Exception
            ' Any exception stops the copying at the failing call. Fields set before that point
            ' keep their new values, and later fields keep their previous contents. The message is
            ' logged under this method's name with the final True flag, and nothing is rethrown,
            ' so the caller cannot tell that population was incomplete.
            Errors.LogError(ex.Message, "PopulateForm6A", True)
        End Try
    End Sub

End Class
