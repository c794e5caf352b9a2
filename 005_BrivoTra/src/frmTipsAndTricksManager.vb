''' <summary>
''' Handles its own Load event with an empty handler, so loading runs no custom setup.
''' </summary>
Public Class frmTipsAndTricksManager

    Private Sub frmTipsAndTricksManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
