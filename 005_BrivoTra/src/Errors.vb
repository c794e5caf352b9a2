Imports System.IO

''' <summary>
''' Error log of the program. LogError appends one line per call to ErrorLog.txt in the program
''' folder (Application.StartupPath, where the program keeps ApplicationSetting.xml and its other
''' files) and shows nothing. The third argument is True for an error and False for a plain trace
''' line (a mail sent, a stack trace). ReportErrors shows the errors logged since the last report.
''' </summary>
Module Errors

    Public Const ErrorLogFileName As String = "ErrorLog.txt"

    Private lstUnreportedErrors As New List(Of String)

    Public Function ErrorLogPath() As String
        Return Application.StartupPath & "\" & ErrorLogFileName
    End Function

    ''' <summary>
    ''' strMessage is what went wrong and strSource where. Called with one argument inside an On
    ''' Error handler, the argument names the routine and the message is Err.Description. Anything
    ''' but False as the third argument marks the line as an error. Writing the log never raises.
    ''' </summary>
    Public Sub LogError(ByVal strMessage As String, Optional ByVal strSource As String = "", Optional ByVal blnIsError As Object = True)
        If strSource = "" And Err.Number <> 0 Then
            strSource = strMessage
            strMessage = Err.Description
        End If
        Dim blnError As Boolean = Not (TypeOf blnIsError Is Boolean AndAlso CBool(blnIsError) = False)
        Dim strLine As String = Format(Now, "dd/MM/yyyy HH:mm:ss") & vbTab & IIf(blnError, "Error", "Info") & vbTab & _
                                strLoginUserName & vbTab & strSource & vbTab & Replace(Replace(strMessage & "", vbCr, " "), vbLf, " ")
        If blnError Then lstUnreportedErrors.Add(IIf(strSource = "", "", strSource & " : ") & strMessage)
        Try
            File.AppendAllText(ErrorLogPath(), strLine & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the errors logged since the last call in one message and forgets them. Nothing is
    ''' shown when none were logged.
    ''' </summary>
    Public Sub ReportErrors()
        If lstUnreportedErrors.Count = 0 Then Exit Sub
        Dim strErrors As String = String.Join(vbCrLf, lstUnreportedErrors.ToArray())
        lstUnreportedErrors.Clear()
        MsgBox(strErrors, MsgBoxStyle.Exclamation)
    End Sub

End Module
