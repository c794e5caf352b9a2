Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports FarPoint.Win

Partial Public Class frmManualAttendanceRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets WeekOffDay to the day of the month of the first weekly off on or after the period
    ''' start. In every branch the offset is (off weekday − start weekday + 7) mod 7, with Sunday as
    ''' 0. For example, a start on day 5 that is a Wednesday ("3"), with Friday off, gives 5 + 2 =
    ''' 7.
    ''' </summary>
    Public Sub WeeklyOffDay(ByVal dr As DataRow)
        ' Holding the cell as Object means each comparison below is decided at run time against
        ' whatever value the row stores, not against a typed String.
        Dim WeekName As Object
        ' The row must contain a WeeklyOff column, because the DataRow indexer throws
        ' ArgumentException when no column has that name; dr itself must not be Nothing.
        WeekName = dr("WeeklyOff")
        ' WeeklyOff is read as Object and compared by name, so only the seven exact English
        ' weekday names are handled. Any other value falls through all the branches.
        If WeekName = "Sunday" Then
            ' FirstDay is set outside this method and is matched as the text "0" to "6" for the
            ' start weekday, with Sunday as "0". If it holds anything else, no case runs and
            ' WeekOffDay keeps whatever value it had before the call. The same holds in every
            ' branch below.
            Select Case FirstDay
                ' Offset 0 means the period start falls on the weekly off itself.
                Case "0"
                    ' strFromDate, FromDateString, FromDate and WeekOffDay are declared outside
                    ' this method, so each call overwrites values that other code can read.
                    FromDateString = strFromDate
                    ' Only the first slash-separated part is used, so strFromDate must begin with
                    ' the day of the month, as in a day/month/year string; the month and year
                    ' parts are ignored. With no slash at all, FromDate(0) is the whole string,
                    ' and the conversion succeeds only if that is a plain number.
                    FromDate = FromDateString.Split("/")
                    ' Convert.ToInt32 throws FormatException if the first part is not numeric.
                    ' This applies in every case below.
                    WeekOffDay = Convert.ToInt32(FromDate(0))
                ' From here each case adds one less than the case before, because a later start
                ' weekday is closer to the next Sunday. A Monday ("1") start on day 2 gives 2 + 6
                ' = 8, the following Sunday.
                Case "1"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    ' The result ranges from the start day to the start day plus 6. It is not
                    ' wrapped at month end, so a start on day 28 with offset 6 gives 34.
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 6
                Case "2"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 5
                Case "3"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 4
                Case "4"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 3
                Case "5"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 2
                Case "6"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    ' A Saturday start on day 6 gives 6 + 1 = 7, since the Sunday off is the very
                    ' next day.
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 1
            End Select
        ElseIf WeekName = "Monday" Then
            ' Monday off uses the same table shifted by one weekday. Offset 0 moves to case "1",
            ' and the wrap back to 6 happens at case "2".
            Select Case FirstDay
                Case "0"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    ' A Sunday start on day 1 gives 1 + 1 = 2, the Monday right after it.
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 1
                Case "1"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    ' A Monday start falls on the off day itself, so WeekOffDay is just the start
                    ' day.
                    WeekOffDay = Convert.ToInt32(FromDate(0))
                Case "2"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 6
                Case "3"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 5
                Case "4"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 4
                Case "5"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 3
                Case "6"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 2
            End Select
        ElseIf WeekName = "Tuesday" Then
            ' For Tuesday off, the offsets run 2, 1, 0, 6, 5, 4, 3 for start weekdays "0" through
            ' "6".
            Select Case FirstDay
                Case "0"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 2
                Case "1"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 1
                Case "2"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0))
                Case "3"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    ' A Wednesday start on day 10 gives 10 + 6 = 16. The Tuesday of that week has
                    ' already passed, so the next one is six days on.
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 6
                Case "4"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 5
                Case "5"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 4
                Case "6"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 3
            End Select
        ElseIf WeekName = "Wednesday" Then
            ' Wednesday off gives the offsets 3, 2, 1, 0, 6, 5, 4. Case "3" adds nothing, because
            ' a Wednesday start is already the off day.
            Select Case FirstDay
                Case "0"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 3
                Case "1"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 2
                Case "2"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 1
                Case "3"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0))
                Case "4"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    ' A Thursday start on day 15 gives 15 + 6 = 21, the following Wednesday.
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 6
                Case "5"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 5
                Case "6"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 4
            End Select
        ElseIf WeekName = "Thursday" Then
            ' For Thursday off, the offsets are 4, 3, 2, 1, 0, 6, 5 for starts "0" to "6".
            Select Case FirstDay
                Case "0"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 4
                Case "1"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 3
                Case "2"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 2
                Case "3"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 1
                Case "4"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0))
                Case "5"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    ' A Friday start on day 9 gives 9 + 6 = 15, the Thursday six days later.
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 6
                Case "6"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 5
            End Select
        ElseIf WeekName = "Friday" Then
            ' For Friday off, the offsets are 5, 4, 3, 2, 1, 0, 6. The Wednesday example in the
            ' summary is case "3" of this branch.
            Select Case FirstDay
                Case "0"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 5
                Case "1"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 4
                Case "2"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 3
                Case "3"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 2
                Case "4"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 1
                Case "5"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    ' Case "5" is the one Friday case that leaves the start day as it is, because
                    ' the period starts on the Friday off.
                    WeekOffDay = Convert.ToInt32(FromDate(0))
                Case "6"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    ' A Saturday start on day 20 gives 20 + 6 = 26, the next Friday.
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 6
            End Select
        ElseIf WeekName = "Saturday" Then
            ' For Saturday off, the offsets fall from 6 to 0 in order, so the case digit and the
            ' offset always add up to 6.
            Select Case FirstDay
                Case "0"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    ' A Sunday start on day 1 gives 1 + 6 = 7, the first Saturday of that week.
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 6
                Case "1"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 5
                Case "2"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 4
                Case "3"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 3
                Case "4"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 2
                Case "5"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    WeekOffDay = Convert.ToInt32(FromDate(0)) + 1
                Case "6"
                    FromDateString = strFromDate
                    FromDate = FromDateString.Split("/")
                    ' A Saturday start is the off day itself. Like the other branches, this one is
                    ' reached only on an exact name match. When WeekName matches none of the seven
                    ' names, the method returns without touching WeekOffDay, FromDateString or
                    ' FromDate.
                    WeekOffDay = Convert.ToInt32(FromDate(0))
            End Select
        End If
    End Sub

End Class
