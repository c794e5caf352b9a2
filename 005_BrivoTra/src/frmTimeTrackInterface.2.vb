' Turns date and time strings into DateTime values by trying a list of exact patterns picked by a
' date-format name, and stops a background worker when the form closes. ConvertoDate maps the
' format name to one pattern array and passes the whole array to DateTime.ParseExact, which
' accepts the string if any one pattern matches. It then writes the value through the ByRef result
' and returns True. Any runtime error jumps to the error label, which logs it and returns False
' with result left unassigned. The FormClosed handler cancels and disposes BackgroundWorker1 only
' when TPFormMain.blnAutoDownloadAttendanceLog is True.
Imports System.Data.SqlClient
Partial Public Class frmTimeTrackInterface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Callers must test the Boolean return before using result, because a failed parse never
    ''' assigns it. When no format name is given, the day-first list is used.
    ''' </summary>
    Public Shared Function ConvertoDate(ByVal dateString As String, ByRef result As DateTime, Optional ByVal strDateFormat As String = "dd/MM/yyyy") As Boolean
        Dim aryDateFormat As String()
        ' Any runtime error jumps to CatchError, including the FormatException ParseExact throws
        ' when no pattern matches and the exception a Nothing dateString raises.
        On Error GoTo CatchError
        'First Try With Specific Formats According to Date Format:
        Select Case strDateFormat
            ' The slash and dash names pick the same list. Because "/" in a custom pattern means
            ' the current culture's date separator, dash-separated input matches only where that
            ' culture's separator is "-".
            Case "dd/MM/yyyy", "dd-MM-yyyy"
                ' Day-first patterns, plus bare times and "MMM" forms that use the current
                ' culture's abbreviated month names. Repeated entries only make ParseExact try the
                ' same pattern again. A bare time such as "14:30" matches "HH:mm" and takes the
                ' current date.
                aryDateFormat = New String() {
                    "dd/MM/yyyy", "ddMMMyyyy", "dMMMyyyy", "HH:mm:ss", "hh:mm:ss tt", "hh:mm", "HH:mm",
                "dd/MM/yyyy", "d/MM/yyyy",
                "dd/MM/yy", "d/MM/yy",
                "dd/MM/yyyy hh:mm:ss tt", "dd/MM/yyyy HH:mm:ss",
                "dd/MM/yyyy HH:mm",
                "dd/MM/yyyy h:mm:ss tt",
                "dd/MM/yyyy H:mm",
                "d/MM/yy H:mm",
                "dd/MM/yy h:mm",
                    "HH:mm", "hh:mm tt",
                        "H:mm", "h:mm tt",
                "dd/MM/yyyy", "d/MM/yyyy",
                "dd/MM/yy", "d/MM/yy",
                "dd/MM/yyyy hh:mm:ss tt",
                "dd/MM/yyyy HH:mm",
                "dd/MM/yyyy H:mm",
                "d/MM/yyyy hh:mm:ss tt",
                "d/MM/yyyy HH:mm",
                        "d/MM/yyyy H:mm", "h:mm:ss tt",
                        "d/M/yyyy HH:mm:ss", "d/M/yyyy hh:mm:ss",
                        "dd MM yyyy", "ddMMMyyyy", "dMMMyyyy",
                            "dd MM yyyy", "d MM yyyy",
                            "dd MM yy", "d MM yy",
                            "dd MM yyyy hh:mm:ss tt",
                            "dd MM yyyy HH:mm",
                            "dd MM yyyy h:mm:ss tt",
                            "dd MM yyyy H:mm",
                            "d MM yy H:mm",
                            "dd MM yy h:mm",
                                    "dd MM yyyy", "d MM yyyy",
                                    "dd MM yy", "d MM yy",
                                    "dd MM yyyy hh:mm:ss tt",
                                    "dd MM yyyy HH:mm",
                                    "dd MM yyyy H:mm",
                                    "d MM yyyy hh:mm:ss tt",
                                    "d MM yyyy HH:mm",
                                    "d MM yyyy H:mm"}
            ' "d" takes one or two day digits, so the "M/d" patterns accept "3/5/2024" and
            ' "3/05/2024".
            Case "MM/dd/yyyy", "MM-dd-yyyy"
                ' Month-first patterns. "M" and "d" accept one or two digits, so "M/d/yyyy" also
                ' covers two-digit input. "hh:mm:ss" without "tt" reads a 12-hour clock value with
                ' no AM/PM, so hours 13 to 23 fail that pattern and must match an "HH" one.
                aryDateFormat = New String() {
                    "M/d/yyyy",
                    "M/d/yyyy HH:mm",
                    "M/d/yyyy H:mm",
                            "M/d/yyyy h:mm",
                        "M/d/yyyy HH:mm:ss",
                        "M/d/yyyy hh:mm:ss",
                            "M/d/yyyy hh:mm:ss tt", "HH:mm", "H:mm",
                        "M/d/yyyy",
                        "M/d/yyyy HH:mm",
                        "MM/dd/yyyy HH:mm:ss",
                        "MM/dd/yyyy H:mm",
                        "MM/dd/yyyy h:mm",
                        "MM/dd/yyyy hh:mm:ss",
                        "MM/dd/yyyy hh:mm:ss tt",
                        "M d yyyy",
                        "M d yyyy HH:mm",
                        "M d yyyy H:mm",
                            "M d yyyy h:mm",
                        "M d yyyy HH:mm:ss",
                        "M d yyyy hh:mm:ss",
                        "M d yyyy hh:mm:ss tt",
                        "M d yyyy",
                        "M d yyyy HH:mm",
                        "MM dd yyyy HH:mm:ss",
                        "MM dd yyyy H:mm",
                        "MM dd yyyy h:mm",
                        "MM dd yyyy hh:mm:ss",
                        "MM dd yyyy hh:mm:ss tt"}
            ' Year-first patterns. A "yy" year is widened to four digits by the current culture
            ' calendar's two-digit-year rule.
            Case "yyyy/MM/dd", "yyyy-MM-dd" ' 1978/mm/dd
                aryDateFormat = New String() {
                    "yyyy/MM/dd",
                                "yy/MM/dd",
                        "yyyy/MM/dd hh:mm:ss tt",
                        "yyyy/MM/dd HH:mm:ss", "HH:mm:ss", "hh:mm:ss tt", "hh:mm", "HH:mm",
                            "yyyy/MM/dd hh:mm",
                            "yyyy/MM/dd hh:mm",
                            "yyyy/MM/dd hh:mm",
                            "yyyy/MM/dd HH:mm",
                            "yyyy/MM/dd h:mm",
                            "yyyy/MM/dd H:mm", "HH:mm", "hh:mm tt", "H:mm", "h:mm tt",
                       "yyyy/M/d HH:mm:ss", "yyyy/M/d hh:mm:ss",
                                    "yyyy MM dd", "yy MM dd",
                                    "yyyy MM dd hh:mm:ss tt",
                                    "yyyy MM dd HH:mm:ss",
                                    "yyyy MM dd hh:mm",
                                    "yyyy MM dd hh:mm",
                                    "yyyy MM dd hh:mm",
                                    "yyyy MM dd HH:mm",
                                    "yyyy MM dd h:mm",
                                    "yyyy MM dd H:mm",
                                    "yyyy M d HH:mm:ss", "yyyy M d hh:mm:ss"}
            ' Any other name, including a different case such as "DD/MM/YYYY", lands here, because
            ' the string comparison is exact.
            Case Else
                ' Mixed day-first and month-first list. ParseExact returns on the first pattern
                ' that matches, so when both leading numbers are 12 or less the string is read
                ' day-first, since "dd/MM/yyyy" is listed before "MM/dd/yyyy". A string starting
                ' "10/25/" fails the day-first patterns (month 25) and then matches a month-first
                ' one.
                aryDateFormat = New String() {
                                    "dd/MM/yyyy",
                            "MM/dd/yyyy", "MM/dd/yy",
                            "ddMMMyyyy", "dMMMyyyy",
                            "MM/dd/yyyy hh:mm:ss tt",
                            "MM/dd/yyyy HH:mm:ss", "HH:mm:ss", "hh:mm:ss tt", "hh:mm", "HH:mm",
                            "dd/MM/yyyy", "d/MM/yyyy",
                            "dd/MM/yy", "d/MM/yy",
                            "dd/MM/yyyy hh:mm:ss tt",
                            "dd/MM/yyyy HH:mm",
                            "dd/MM/yyyy h:mm:ss tt",
                            "dd/MM/yyyy H:mm",
                            "d/MM/yy H:mm",
                            "dd/MM/yy h:mm",
                                    "MM/dd/yyyy hh:mm",
                                    "MM/dd/yyyy hh:mm",
                                    "MM/dd/yy hh:mm",
                                    "MM/dd/yy HH:mm",
                                    "MM/dd/yy h:mm",
                                    "MM/dd/yy H:mm", "HH:mm", "hh:mm tt",
                            "H:mm", "h:mm tt",
                            "dd/MM/yyyy", "d/MM/yyyy",
                            "dd/MM/yy", "d/MM/yy",
                            "dd/MM/yyyy hh:mm:ss tt",
                            "dd/MM/yyyy HH:mm",
                            "dd/MM/yyyy H:mm",
                            "d/MM/yyyy hh:mm:ss tt",
                            "d/MM/yyyy HH:mm",
                            "d/MM/yyyy H:mm", "h:mm:ss tt",
                            "d/M/yyyy HH:mm:ss", "d/M/yyyy hh:mm:ss",
                            "M/d/yyyy HH:mm:ss", "M/d/yyyy hh:mm:ss",
                            "yyyy/M/d HH:mm:ss", "yyyy/M/d hh:mm:ss",
                            "dd MM yyyy", "MM dd yyyy", "MM dd yy",
                            "MM dd yyyy hh:mm:ss tt",
                            "MM dd yyyy HH:mm:ss",
                            "dd MM yyyy", "d MM yyyy",
                            "dd MM yy", "d MM yy",
                            "dd MM yyyy hh:mm:ss tt",
                            "dd MM yyyy HH:mm",
                            "dd MM yyyy h:mm:ss tt",
                            "dd MM yyyy H:mm",
                            "d MM yy H:mm",
                            "dd MM yy h:mm",
                                    "MM dd yyyy hh:mm",
                                    "MM dd yyyy hh:mm",
                                    "MM dd yy hh:mm",
                                    "MM dd yy HH:mm",
                                    "MM dd yy h:mm",
                                    "MM dd yy H:mm",
                                    "dd MM yyyy", "d MM yyyy",
                                    "dd MM yy", "d MM yy",
                                    "dd MM yyyy hh:mm:ss tt",
                                    "dd MM yyyy HH:mm",
                                    "dd MM yyyy H:mm",
                                    "d MM yyyy hh:mm:ss tt",
                                    "d MM yyyy HH:mm",
                                    "d MM yyyy H:mm", "h:mm:ss tt",
                                    "d M yyyy HH:mm:ss", "d M yyyy hh:mm:ss",
                                    "M d yyyy HH:mm:ss", "M d yyyy hh:mm:ss",
                                    "yyyy M d HH:mm:ss", "yyyy M d hh:mm:ss"}

        End Select
        ' DateTimeStyles.None allows no leading or trailing spaces, so " 14:30" fails. The current
        ' culture also supplies the ":" separator and the AM/PM designators for "tt".
        result = DateTime.ParseExact(dateString, aryDateFormat, System.Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None)
        ' Reached only when ParseExact succeeded, so result always holds the parsed value here.
        Return True
' The handler ends with Return and no Resume, so control never goes back into the parse.
CatchError:
        ' Logs the error description under a fixed location label; the meaning of the True
        ' argument depends on LogError.
        LogError(Err.Description, "frmImportAttendance - ConvertoDate", True)
        Return False
    End Function

    ''' <summary>
    ''' Runs after the form has closed, so the worker is stopped once per close, not on every hide.
    ''' </summary>
    Private Sub frmTimeTrackInterface_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' When the flag is False the worker is neither cancelled nor disposed here.
        If TPFormMain.blnAutoDownloadAttendanceLog = True Then
            ' CancelAsync only sets CancellationPending; the DoWork code must poll it to actually
            ' stop. It throws InvalidOperationException if WorkerSupportsCancellation is False,
            ' which would end this handler before Dispose.
            BackgroundWorker1.CancelAsync()
            ' Dispose is called straight after the cancel request and does not wait for the
            ' running work to finish.
            BackgroundWorker1.Dispose()
        End If
    End Sub
End Class
