Partial Public Class frmFormProfessionTaxNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the return after a delete: the tax amounts, the period and payment dates, the
    ''' amounts column of the taxes sheet and the twelve month rows of the monthly sheet.
    ''' </summary>
    Private Sub clearFormProfession()
        sprTaxesOnEmployments_Sheet1.ClearRange(0, 2, 5, 1, True)
        txtTaxAmount.Text = ""
        txtInterestAmount.Text = ""
        txtLessExcessPaid.Text = ""
        txtNetAmountPayable.Text = ""
        tpdtPeriodFrom.Text = "__/__/____"
        tpdtPeriodTo.Text = "__/__/____"
        tpdtDatedfrom.Text = "__/__/____"
        tpdtDatedto.Text = "__/__/____"
        sprEmployeeMonthly_Sheet1.ClearRange(0, 0, 12, sprEmployeeMonthly_Sheet1.NonEmptyColumnCount, True)
    End Sub

End Class
