Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Attendance grid columns read when the attendance is saved: 5 is present (actual working)
    ''' days and 8 weekly offs. The LTA column has no fixed place; it is 0 until the grid layout
    ''' gives it one.
    ''' </summary>
    Dim intAttPresentdayColumn As Integer = 5
    Dim intAttWeekDayColumn As Integer = 8
    Dim intAttltaCurrentMonthPayableColumn As Integer

    ''' <summary>
    ''' Days in an arrears month, given by its three-letter name, in the selected financial year
    ''' (January to March fall in its second year): FEB in "2015-2016" gives 29.
    ''' </summary>
    Private Function CalculateNoOfDaysInMonth(ByVal strMonth As String) As Integer
        Dim intMonth As Integer = Array.IndexOf(New String() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"}, UCase(Strings.Left(Trim(strMonth), 3))) + 1
        If intMonth = 0 Then Return 30
        Dim intYear As Integer = Val(Strings.Left(cboFinancialYear.Text, 4))
        If intMonth < 4 Then intYear += 1
        If intYear < 1 Then intYear = Date.Today.Year
        Return Date.DaysInMonth(intYear, intMonth)
    End Function

End Class
