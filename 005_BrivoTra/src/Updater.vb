Imports System.IO
Imports System.Net

Namespace Global.TaxProUpdate

    ''' <summary>
    ''' Installs a new version: downloads the setup file at the update link into the program's
    ''' TempFolder and starts it. Errors (no network, bad link) go to the caller.
    ''' </summary>
    Public Class Updater

        Public Shared Sub Update(ByVal strUpdateLink As String)
            Dim strSetupFile As String = Path.Combine(Application.StartupPath & "\TempFolder", Path.GetFileName(New Uri(strUpdateLink).LocalPath))
            Using wcUpdate As New WebClient
                wcUpdate.DownloadFile(strUpdateLink, strSetupFile)
            End Using
            Process.Start(strSetupFile)
        End Sub

    End Class

End Namespace
