Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

#Region "Control Variables"
#End Region

    ''' <summary>
    ''' Matching is exact and case-sensitive, so only uppercase codes such as "APR" match. "Apr",
    ''' Nothing or any other text returns 0. Callers must treat 0 as no month, since every real
    ''' month maps to 1 through 12.
    ''' </summary>
    Private Function FindMonth(ByVal strMonth As String) As Integer
        Select Case strMonth
            ' Codes are listed from April, but each returns its calendar month number, so "JAN"
            ' gives 1, not 10.
            Case "APR"
                Return 4
            Case "MAY"
                Return 5
            Case "JUN"
                Return 6
            Case "JUL"
                Return 7
            Case "AUG"
                Return 8
            Case "SEP"
                Return 9
            Case "OCT"
                Return 10
            Case "NOV"
                Return 11
            Case "DEC"
                Return 12
            Case "JAN"
                Return 1
            Case "FEB"
                Return 2
            Case "MAR"
                Return 3
            Case Else
                Return 0
        End Select
    End Function

#Region "Enum"
    Private Enum AttendanceCode
        PaidLeaves = 1
        UnpaidLeaves = 2
        WeekdayOff = 3
        CompansatoryOff = 4
        Holiday = 5
        OptionalHoliday = 6
        Vacation = 7
        OnDuty = 8
        OnTour = 9
        PresentMark = 10
        AbsentMark = 11
        FirstHalfPresent = 12
        SecondHalfPresent = 13
        TimeDeferment = 14
        ''' <summary>
        ''' No member has the value 15, and 0 is not a member either.
        ''' </summary>
        WeedayandHolidayOnSameDay = 16
    End Enum

#End Region

    Private Sub btnchk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sprDatewise.Focus()
        sprDatewise.BringToFront()
    End Sub

    Private Sub chkRecalculatedAttendance_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRecalculatedAttendance.CheckedChanged
    End Sub

    Private Sub sprHorizontal_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprHorizontal.CellClick

    End Sub

End Class
