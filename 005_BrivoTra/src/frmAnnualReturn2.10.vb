' Asks the user where to save a text file, stores the chosen path in shared TPFormMain fields and
' opens it for output as file number 3. True means the file is open; False means the dialog was
' cancelled.
Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Function to Open a Save Dialog with given file name 
    ''' </summary>
    ''' <param name="strName"> Name  of File</param>
    ''' <param name="strFormNo">No</param>
    ''' <returns>Open or Not Open</returns>
    Friend Function OpenSaveDialog(ByVal strName As String, ByVal strFormNo As String) As Boolean
        Dim Name As String = ""
        Dim namesplit As Object = Split(strName, " ")
        For Each n In namesplit
            Name &= UCase(Strings.Left(n, 1))
        Next
        SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.InitialDirectory = RegistryAccess.GetKeyValue("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Personal")
        SaveFileDialog1.FileName = strName & strFormNo
        ' Cancelling returns before any TPFormMain field or file is touched.
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Return False
        End If
        Dim DirectoryPath As String = SaveFileDialog1.FileName

        TPFormMain.strFVUPreparedFileName = DirectoryPath
        ' Backslashes are doubled, so C:\a\b.txt becomes C:\\a\\b.txt.
        Dim InFilePath As String = Replace(DirectoryPath, "\", "\\")
        Dim FileNameType As String = System.IO.Path.GetFileName(DirectoryPath)
        TPFormMain.strInFilePath = InFilePath
        ' Dropping the file name's length leaves the folder with its trailing separator:
        ' C:\\a\\b.txt minus 5 characters gives C:\\a\\.
        TPFormMain.strErrorDirPath = Mid(InFilePath, 1, Len(InFilePath) - Len(FileNameType))
        TPFormMain.strOutFilePath = InFilePath
        ' Output mode creates or overwrites the file.
        FileOpen(3, DirectoryPath, OpenMode.Output)
        Return True
    End Function
 
End Class
