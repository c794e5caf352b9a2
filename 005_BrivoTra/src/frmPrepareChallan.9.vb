Partial Public Class frmPrepareChallan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' First day, as ddMMyyyy, of salary month intMonthID of the selected financial year. Month IDs
    ''' count from 0 for April, as the payment details save them, so 0 in "2015-2016" gives
    ''' "01042015" and 11 gives "01032016".
    ''' </summary>
    Private Function FindSalaryPeriodFrom(ByVal intMonthID As Integer) As String
        Dim dtMonth As Date = SalaryMonthStart(intMonthID)
        Return Format(dtMonth, "ddMMyyyy")
    End Function

    ''' <summary>
    ''' Last day, as ddMMyyyy, of salary month intMonthID of the selected financial year: 10 in
    ''' "2015-2016" gives "29022016".
    ''' </summary>
    Private Function FindSalaryPeriodTo(ByVal intMonthID As Integer) As String
        Dim dtMonth As Date = SalaryMonthStart(intMonthID)
        Return Format(dtMonth.AddMonths(1).AddDays(-1), "ddMMyyyy")
    End Function

    Private Function SalaryMonthStart(ByVal intMonthID As Integer) As Date
        Return New Date(CInt(Val(Strings.Left(cboFinancialYear.Text, 4))), 4, 1).AddMonths(intMonthID)
    End Function

End Class
