' Lets the user pick an attendance text file, shows its path, and loads it into the spreadsheet
' when a file type is chosen.
Imports System.Data.OleDb

Partial Public Class frmImportAttendance
    Inherits System.Windows.Forms.Form


    Private Sub lnkBrowseTextFile_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowseTextFile.LinkClicked
        On Error GoTo L1
        Dim objOpenFileDialogCurrentDirectory As OpenFileDialog = New OpenFileDialog
        ' Cancelling leaves the path box and sheet unchanged.
        If objOpenFileDialogCurrentDirectory.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        Dim strFileName As String
        strFileName = objOpenFileDialogCurrentDirectory.FileName
        txtTextFilePath.Text = strFileName

        ' An index of 0 or -1 stops after the path is shown, so nothing is loaded.
        If Me.cboFileType.SelectedIndex <= 0 Then
            Exit Sub
        End If

        ' Rows split on line feeds, cells on tabs.
        Me.sprLoadTextFile_Sheet1.LoadTextFile(strFileName, True, FarPoint.Win.Spread.Model.IncludeHeaders.None, ControlChars.Lf, ControlChars.Tab, "")


LineExit:
        Exit Sub
' Errors are logged, then the handler exits.
L1:
        LogError(Err.Description, "frmImportAttendance - lnkBrowseTextFile_LinkClicked", True)
        Resume LineExit
    End Sub


End Class
