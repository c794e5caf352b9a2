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

    ''' <summary>
    ''' Recalculates a row of the attendance grid after present days (column 5) or absent days
    ''' (column 7) were written by an import, exactly as an edit of that cell does: through the
    ''' grid's CellChanged handler.
    ''' </summary>
    Private Sub ChangeEventForPresentDays(ByVal lngRow As Long)
        sprAttaindenceReg_Sheet1_CellChanged(sprAttaindenceReg_Sheet1, New FarPoint.Win.Spread.SheetViewEventArgs(lngRow, 5))
    End Sub

    Private Sub ChangeEventForAbsentDays(ByVal lngRow As Long)
        sprAttaindenceReg_Sheet1_CellChanged(sprAttaindenceReg_Sheet1, New FarPoint.Win.Spread.SheetViewEventArgs(lngRow, 7))
    End Sub

End Class
