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

End Class
