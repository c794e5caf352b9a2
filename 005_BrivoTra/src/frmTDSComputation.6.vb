' Converts between a zero-based position in a twelve-month fiscal period and calendar months. The
' period begins in March or in April, depending on the class field strMonthStart. GetMonth and
' GetMonthEndDate go from a position to a month name and to a month-end date, and GetMonthIndex
' goes back from a calendar month number to that position. All three read the same strMonthStart
' value, so changing it between calls changes what a given position means. The fiscal-year string
' supplies the calendar year: its first four characters for months up to December and its last
' four for the months after.
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Office.Interop

Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

#Region "Common Functions"
    ''' <summary>
    ''' Returns the last day of the month at position intMonth (0 to 11) of fiscal year strFy, as
    ''' day/month/year with no zero padding. Each case builds the first of the month as text, parses
    ''' it with DateValue, then asks DateTime.DaysInMonth for the day count, which takes leap years
    ''' into account. For instance, with an April start and strFy "2023-2024", position 10 builds
    ''' "01/FEB/2024" and yields "29/2/2024". A position outside 0 to 11 matches no case, so the
    ''' function returns Nothing.
    ''' </summary>
    Private Function GetMonthEndDate(intMonth As Integer, strFy As String) As String
        ' March-start layout: positions 0 to 9 run from March to December of the starting year,
        ' and positions 10 and 11 are January and February of the closing year.
        If strMonthStart = "MAR" Then
            Select Case intMonth
                Case 0
                    GetMonthEndDate = "01/MAR/" & Strings.Left(strFy, 4)
                    ' DateValue reads the month abbreviation using the current culture's settings,
                    ' so the text built above must be parseable there; if it cannot be parsed,
                    ' DateValue raises an exception instead of returning a date.
                    Dim strDt = DateValue(GetMonthEndDate)
                    ' Month and Year are read back from the parsed date as numbers rather than
                    ' reused from the text, and the result is reassigned to the function name,
                    ' replacing the intermediate "01/..." string.
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 1
                    GetMonthEndDate = "01/APR/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 2
                    GetMonthEndDate = "01/MAY/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 3
                    GetMonthEndDate = "01/JUN/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 4
                    GetMonthEndDate = "01/JUL/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 5
                    GetMonthEndDate = "01/AUG/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 6
                    GetMonthEndDate = "01/SEP/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 7
                    GetMonthEndDate = "01/OCT/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 8
                    GetMonthEndDate = "01/NOV/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 9
                    GetMonthEndDate = "01/DEC/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 10
                    ' From January on, the year comes from the right end of strFy, so "2023-2024"
                    ' gives "01/JAN/2024".
                    GetMonthEndDate = "01/JAN/" & Strings.Right(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 11
                    GetMonthEndDate = "01/FEB/" & Strings.Right(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
            End Select
        Else
            ' April-start layout: positions 0 to 8 are April to December of the starting year, and
            ' positions 9 to 11 are January to March of the closing year. March therefore falls in
            ' the closing year here but in the starting year in the March-start branch. For
            ' "2023-2024", March ends on "31/3/2024" here and on "31/3/2023" above.
            Select Case intMonth
                Case 0
                    GetMonthEndDate = "01/APR/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 1
                    GetMonthEndDate = "01/MAY/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 2
                    GetMonthEndDate = "01/JUN/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 3
                    GetMonthEndDate = "01/JUL/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 4
                    GetMonthEndDate = "01/AUG/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 5
                    GetMonthEndDate = "01/SEP/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 6
                    GetMonthEndDate = "01/OCT/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 7
                    GetMonthEndDate = "01/NOV/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 8
                    GetMonthEndDate = "01/DEC/" & Strings.Left(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 9
                    ' Position 9 is January under an April start but December under a March start,
                    ' so the same index names different months in the two modes.
                    GetMonthEndDate = "01/JAN/" & Strings.Right(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 10
                    GetMonthEndDate = "01/FEB/" & Strings.Right(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
                Case 11
                    GetMonthEndDate = "01/MAR/" & Strings.Right(strFy, 4)
                    Dim strDt = DateValue(GetMonthEndDate)
                    GetMonthEndDate = DateTime.DaysInMonth(Year(strDt), Month(strDt)).ToString & "/" & Month(strDt).ToString & "/" & Year(strDt).ToString
            End Select
        End If

    End Function
    ''' <summary>
    ''' Returns the upper-case three-letter abbreviation for fiscal position intMonth. It gives the
    ''' same month that GetMonthEndDate uses for that position and strMonthStart. Positions outside
    ''' 0 to 11 leave the result as Nothing.
    ''' </summary>
    Private Function GetMonth(intMonth As Integer) As String
        ' With a March start, position 0 is MAR and the list ends at FEB. Otherwise position 0 is
        ' APR and MAR moves to position 11.
        If strMonthStart = "MAR" Then
            Select Case intMonth
                Case 0
                    GetMonth = "MAR"
                Case 1
                    GetMonth = "APR"
                Case 2
                    GetMonth = "MAY"
                Case 3
                    GetMonth = "JUN"
                Case 4
                    GetMonth = "JUL"
                Case 5
                    GetMonth = "AUG"
                Case 6
                    GetMonth = "SEP"
                Case 7
                    GetMonth = "OCT"
                Case 8
                    GetMonth = "NOV"
                Case 9
                    GetMonth = "DEC"
                Case 10
                    GetMonth = "JAN"
                Case 11
                    GetMonth = "FEB"
            End Select
        Else
            Select Case intMonth
                Case 0
                    GetMonth = "APR"
                Case 1
                    GetMonth = "MAY"
                Case 2
                    GetMonth = "JUN"
                Case 3
                    GetMonth = "JUL"
                Case 4
                    GetMonth = "AUG"
                Case 5
                    GetMonth = "SEP"
                Case 6
                    GetMonth = "OCT"
                Case 7
                    GetMonth = "NOV"
                Case 8
                    GetMonth = "DEC"
                Case 9
                    GetMonth = "JAN"
                Case 10
                    GetMonth = "FEB"
                Case 11
                    GetMonth = "MAR"
            End Select
        End If

    End Function
    ''' <summary>
    ''' Inverse of GetMonth: maps a calendar month number (1 = January through 12 = December) to its
    ''' fiscal position 0 to 11. The integer is converted to text on return, so callers receive "0"
    ''' through "11". A month number outside 1 to 12 matches no case and leaves intIndex at 0, which
    ''' cannot be told apart from the first fiscal month.
    ''' </summary>
    Private Function GetMonthIndex(intMonth As Integer) As String
        Dim intIndex As Integer
        If strMonthStart = "MAR" Then
            ' March start: March (3) is position 0 and each later month adds one, wrapping so that
            ' January is 10 and February is 11. For example, August (8) gives 5, which GetMonth
            ' turns back into "AUG".
            Select Case intMonth
                Case 1
                    intIndex = 10
                Case 2
                    intIndex = 11
                Case 3
                    intIndex = 0
                Case 4
                    intIndex = 1
                Case 5
                    intIndex = 2
                Case 6
                    intIndex = 3
                Case 7
                    intIndex = 4
                Case 8
                    intIndex = 5
                Case 9
                    intIndex = 6
                Case 10
                    intIndex = 7
                Case 11
                    intIndex = 8
                Case 12
                    intIndex = 9
            End Select
            GetMonthIndex = intIndex
        Else
            ' April start: April (4) is position 0 and December (12) is 8, while January, February
            ' and March become 9, 10 and 11. For example, March (3) gives 11, matching
            ' GetMonth(11) = "MAR" in this mode.
            Select Case intMonth
                Case 1
                    intIndex = 9
                Case 2
                    intIndex = 10
                Case 3
                    intIndex = 11
                Case 4
                    intIndex = 0
                Case 5
                    intIndex = 1
                Case 6
                    intIndex = 2
                Case 7
                    intIndex = 3
                Case 8
                    intIndex = 4
                Case 9
                    intIndex = 5
                Case 10
                    intIndex = 6
                Case 11
                    intIndex = 7
                Case 12
                    intIndex = 8
            End Select
            GetMonthIndex = intIndex
        End If

    End Function
#End Region

End Class
