''' <summary>
''' The calendar of the organisation and deductee index screens: a month calendar that shows the
''' picked date with its weekday.
''' </summary>
Public Class frmCalendar

    Private Sub frmCalendar_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        MonthCalendar1.SetDate(Today)
        ShowSelectedDate()
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        ShowSelectedDate()
    End Sub

    Private Sub ShowSelectedDate()
        lblSelectedDate.Text = Format(MonthCalendar1.SelectionStart, "dd/MM/yyyy") & "  " & MonthCalendar1.SelectionStart.DayOfWeek.ToString
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
