' Announces an update with a tray balloon, then hands the link to Updater.Update on the calling
' thread. The function returns True only if Update returns without throwing; otherwise it falls
' through and returns False. Its parameters shadow the same-named shared fields.
Imports TaxProUpdate

Public Class clsAutoUpdate
    Public Shared strDefaultLink As String
    Public Shared strDefaultLinkDescription As String
    Public Shared strDefaultMsg As String
    Public Shared strUpdateMsg As String
    Public Shared strUpdateLink As String
    Public Shared strNewChangeLink As String
    Public Shared strOnlineVersion As String

    Public Shared Function CheckUpdateEnterPrize(ByVal strOnlineVersion As String, ByVal strUpdateLink As String) As Boolean
        Dim notifyIcon As New System.Windows.Forms.NotifyIcon()
        Try
            notifyIcon.Icon = System.Drawing.SystemIcons.Application
            notifyIcon.BalloonTipTitle = "TaxPro Auto Update"
            notifyIcon.BalloonTipText = "Update available." & vbNewLine & "Trying to Download and Install new Version TaxPro EnterPrize " & strOnlineVersion & " in background."
            notifyIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
            notifyIcon.Visible = True
            notifyIcon.ShowBalloonTip(30)
            ' DoEvents lets the balloon appear before the synchronous Updater.Update call.
            System.Windows.Forms.Application.DoEvents()
            Updater.Update(strUpdateLink)
            System.Windows.Forms.Application.DoEvents()
            Return True
        Catch ex As Exception
            ' Errors matching the two connection-failure messages are not shown, so an unreachable
            ' server fails silently. The result is still False.
            If (Err.Description <> "The remote name could not be resolved: 'updates.example'") And (Err.Description <> "Unable to connect to the remote server") Then MsgBox(Err.Description)
        Finally
            ' The icon is hidden and disposed on every path, so no tray icon is left behind.
            notifyIcon.Visible = False
            notifyIcon.Dispose()
        End Try
    End Function
End Class
