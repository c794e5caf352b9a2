Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two-digit month number of a three-letter month name, as the return file writes months:
    ''' APR gives "04", MAR "03". Any other text gives "00".
    ''' </summary>
    Private Function ConvertMonthToNum(ByVal strMonth As String) As String
        Dim intMonth As Integer = Array.IndexOf(New String() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"}, UCase(Trim(strMonth))) + 1
        Return Format(intMonth, "00")
    End Function

End Class
