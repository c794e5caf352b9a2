' Backs up and restores a SQL Server database from a Windows form, and keeps the chosen backup
' folder in an XML settings file next to the executable. On load, the folder comes from the first
' row of that file; when the file is absent, it comes from a prompt or a fixed default, and the
' file is then created. The folder picker edits the same DataSet and saves it again. When
' frmDatabsePatch.blnEntAutobackUp is set, loading hides the form, calls the backup handler
' directly and then ends the process, so no window stays open. A backup writes a dated .bak file
' into the folder; a restore copies the chosen .bak file to a fixed temporary folder and restores
' the database over itself from there.
Imports System.Data.SqlClient
Public Class frmBackUp
    ''' <summary>
    ''' Holds the configured folder after load, but btnBackUp_Click overwrites it with the full path
    ''' of the .bak file.
    ''' </summary>
    Dim BackUpPath As String
    ''' <summary>
    ''' Holds the settings table read from or written to the XML file; btnChangeBackUpPath_Click
    ''' expects Tables(0) to exist.
    ''' </summary>
    Dim dsApplicationSetting As New DataSet


    ''' <summary>
    ''' Closing this form exits the whole application, not only this window.
    ''' </summary>
    Private Sub frmBackUp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Application.Exit()
    End Sub
   
    Private Sub frmBackUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strBackUpFolder As String
        Try
            ' Dir returns "" for a missing file, so a non-empty result means the settings file
            ' exists.
            If Dir(Application.StartupPath & "\EnterPrize Auto Backup.xml", FileAttribute.Normal) <> "" Then
                dsApplicationSetting.ReadXml(Application.StartupPath & "\Enterprize Auto Backup.xml")
                If dsApplicationSetting.Tables(0).Rows.Count > 0 Then
                    ' Only the Path column of the first row is used, and a DBNull value becomes
                    ' "".
                    BackUpPath = IIf(IsDBNull(dsApplicationSetting.Tables(0).Rows(0).Item("Path")) = True, "", dsApplicationSetting.Tables(0).Rows(0).Item("Path"))
                End If
            Else
                ' In auto mode the user is asked for the folder, with the default path already
                ' filled in.
                If frmDatabsePatch.blnEntAutobackUp = True Then
                    BackUpPath = InputBox("Please give the Back up Folder Name." & vbCrLf & "Specify the folder / path on which EnterPrize Database is present." & vbCrLf & "If backup path is not specified , it will set to following path.", "EnterPrize Database BackUp.", "C:\Program Files\Microsoft SQL Server\MSSQL.1\MSSQL\Backup")
                Else
                    BackUpPath = "C:\Program Files\Microsoft SQL Server\MSSQL.1\MSSQL\Backup"
                End If

                ' Dir with FileAttribute.Normal does not match folders, so this branch can run for
                ' a folder that already exists; CreateDirectory leaves an existing folder as it
                ' is.
                If Dir(BackUpPath, FileAttribute.Normal) = "" Then
                    My.Computer.FileSystem.CreateDirectory(BackUpPath)
                End If

                ' Builds a one-column, one-row table and saves it, so the next load takes the file
                ' branch above.
                Dim dtBackUpSetting As New DataTable("BackUpPath")
                Dim dcBackUpSettting As New DataColumn("Path")

                dtBackUpSetting.Columns.Add(dcBackUpSettting)
                Dim drBackUpsetting As DataRow
                drBackUpsetting = dtBackUpSetting.NewRow
                drBackUpsetting.Item(0) = BackUpPath
                dtBackUpSetting.Rows.Add(drBackUpsetting)
                dsApplicationSetting.Tables.Add(dtBackUpSetting)
                dsApplicationSetting.WriteXml(Application.StartupPath & "\EnterPrize Auto Backup.xml")

            End If
            ' The backup handler reads the folder from this text box, not from BackUpPath.
            txtBNackUpPath.Text = BackUpPath

            ' In auto mode an empty path is asked for once more, and an empty answer ends the
            ' process.
            If frmDatabsePatch.blnEntAutobackUp = True Then
                Me.Hide()
                If Trim(txtBNackUpPath.Text) = "" Then
                    strBackUpFolder = InputBox("Please give the Back up Folder Name." & vbCrLf & "Specify the folder / path on which EnterPrize Database is present.", "EnterPrize Database BackUp.")
                    If Trim(strBackUpFolder) = "" Then
                        End
                    End If
                    txtBNackUpPath.Text = strBackUpFolder
                End If
                ' The click handler is called directly, with the load event's sender and
                ' arguments.
                btnBackUp_Click(sender, e)
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            txtBNackUpPath.BackColor = Color.White
            txtRestorePath.BackColor = Color.White
            ' Set whether loading succeeds or fails, because it sits in Finally.
            ConnectToBackDatabase = True
            ' In auto mode the process ends here after the backup attempt, whether it succeeded or
            ' raised an error.
            If frmDatabsePatch.blnEntAutobackUp = True Then
                End
            End If


        End Try

    End Sub
    Private Sub btnBackUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackUp.Click
        ' Limits the error-5 retry in ErrH to one attempt.
        Dim blnRetried As Boolean
        On Error GoTo ErrH
        Me.Cursor = Cursors.WaitCursor
        If Trim(txtBNackUpPath.Text) = "" Then
            MsgBox("Please specify the Path on which you want to take the backup.", MsgBoxStyle.Information)
            Exit Sub
        End If

raiseerror:
        ConnectToDatabase()
        ' The file name is today's date as day, short month name and four-digit year, so every
        ' backup on the same day targets the same file.
        BackUpPath = txtBNackUpPath.Text & "\" & Format(Today, "dd MMM yyyy") & ".bak"

        ' INIT overwrites any backup sets already in that file, SKIP skips their expiration
        ' checks, and STATS = 10 reports progress in steps of ten percent.
        strSQL = "BACKUP DATABASE [TaxPro EnterPrize] TO  DISK = @BackUpPath WITH NOFORMAT, INIT, " & _
                 " NAME = N'TaxPro EnterPrize-Full Database Backup', SKIP, NOREWIND, NOUNLOAD, " & _
                 " STATS = 10"

        sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@BackUpPath", BackUpPath)
        ' A timeout of 0 lets a long backup run without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()
        MsgBox("Backup & Restore Manager has successfully backed up database to folder" & vbCrLf & BackUpPath.ToString, MsgBoxStyle.Information)
' Reached both after a successful backup and through Resume from ErrH.
raiseerror2:
        If cnTpForms.State = ConnectionState.Open Then cnTpForms.Close()
        Me.Cursor = Cursors.Default

        Exit Sub

ErrH:
        ' The first error 5 closes the connection and retries the whole backup once from raiseerror.
        ' Any other error is shown, and execution resumes at raiseerror2 to close the connection and reset
        ' the cursor.
        If Err.Number = 5 AndAlso Not blnRetried Then
            blnRetried = True
            cnTpForms.Close()
            Resume raiseerror
        Else
            MsgBox(Err.Description, MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Resume raiseerror2
        End If
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Try
            ' An Exit Sub inside Try still runs Finally, so every early return resets the cursor.
            Me.Cursor = Cursors.WaitCursor
            If Trim(txtRestorePath.Text) = "" Then
                MsgBox("Please specify the Path from which you want to restore the data.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Compares the last four characters in upper case, so ".bak" and ".BAK" both pass.
            If UCase(Microsoft.VisualBasic.Right(txtRestorePath.Text, 4)) <> ".BAK" Then
                MsgBox("Not a valid backup file.", MsgBoxStyle.Information)
                Exit Sub
            End If

            If Dir(txtRestorePath.Text, FileAttribute.Normal) = "" Then
                MsgBox("File Not Exist.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim tempFolder As String
            ' The backup is restored from a copy in this fixed folder rather than from the chosen
            ' path.
            tempFolder = "C:\TempBackUp"
            If Dir(tempFolder, FileAttribute.Normal) = "" Then
                My.Computer.FileSystem.CreateDirectory(tempFolder)
            End If
            tempFolder = tempFolder
            ' CopyFile without its overwrite argument fails if the target exists, so the earlier
            ' copy is deleted first.
            If My.Computer.FileSystem.FileExists(tempFolder & "\TaxPro EnterPrize.Bak") Then
                My.Computer.FileSystem.DeleteFile(tempFolder & "\TaxPro EnterPrize.Bak")
            End If
            My.Computer.FileSystem.CopyFile(txtRestorePath.Text, tempFolder & "\TaxPro EnterPrize.Bak")
            ConnectToDatabase()

            ' REPLACE overwrites the existing database, and FILE = 1 restores the first backup set
            ' in the file.
            strSQL = "RESTORE DATABASE [TaxPro EnterPrize] FROM  DISK = N'" & tempFolder & "\TaxPro EnterPrize.Bak " & "' WITH " & _
                     " FILE = 1, " & _
                     " NOUNLOAD, " & _
                     " REPLACE, " & _
                     " STATS = 10"

            sqlCmdTPForms = New SqlClient.SqlCommand(strSQL, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            MsgBox("Back & Restore Manager has successfully restored the data.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally

            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each button turns blue while hovered and back to white when the pointer leaves.
    ''' </summary>
    Private Sub btnBackUp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackUp.MouseHover
        btnBackUp.ForeColor = System.Drawing.Color.Blue

    End Sub

    Private Sub btnBackUp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackUp.MouseLeave
        btnBackUp.ForeColor = System.Drawing.Color.White

    End Sub

    Private Sub btnRestore_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRestore.MouseHover
        btnRestore.ForeColor = System.Drawing.Color.Blue

    End Sub

    Private Sub btnRestore_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRestore.MouseLeave
        btnRestore.ForeColor = System.Drawing.Color.White

    End Sub

    ''' <summary>
    ''' The chosen folder replaces Path in the first row, or becomes a new row, and the table is
    ''' saved to the settings file at once.
    ''' </summary>
    Private Sub btnChangeBackUpPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeBackUpPath.Click
        MsgBox("Give the Path on which the Database Server is present.", MsgBoxStyle.Information)
        Dim fDialog As New FolderBrowserDialog
        If fDialog.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        txtBNackUpPath.Text = fDialog.SelectedPath
        If dsApplicationSetting.Tables(0).Rows.Count > 0 Then
            dsApplicationSetting.Tables(0).Rows(0).Item(0) = txtBNackUpPath.Text
        Else
            Dim DrApplicationSetting As DataRow
            DrApplicationSetting = dsApplicationSetting.Tables(0).NewRow
            DrApplicationSetting.Item(0) = txtBNackUpPath.Text
            dsApplicationSetting.Tables(0).Rows.Add(DrApplicationSetting)
        End If
        ' Only Tables(0) is written, not the whole DataSet.
        dsApplicationSetting.Tables(0).WriteXml(Application.StartupPath & "\Enterprize Auto Backup.xml")

    End Sub

    Private Sub btnChangeBackUpPath_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeBackUpPath.MouseHover
        btnChangeBackUpPath.ForeColor = System.Drawing.Color.Blue

    End Sub

    Private Sub btnChangeBackUpPath_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeBackUpPath.MouseLeave
        btnChangeBackUpPath.ForeColor = System.Drawing.Color.White

    End Sub

    ''' <summary>
    ''' The dialog has no filter; btnRestore_Click makes the .bak check instead.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim filDlg As New OpenFileDialog
        If filDlg.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        txtRestorePath.Text = filDlg.FileName


    End Sub

    Private Sub btnBrowse_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseHover
        btnBrowse.ForeColor = System.Drawing.Color.Blue

    End Sub

    Private Sub btnBrowse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseLeave
        btnBrowse.ForeColor = System.Drawing.Color.White

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' The path is quoted so folders with spaces reach Explorer whole; On Error Resume Next
        ' ignores any Shell failure.
        Shell("EXPLORER.EXE """ & txtBNackUpPath.Text & """", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        ' Passes the restore file path to Explorer, with the same quoting and ignored errors as
        ' the backup folder button.
        Shell("EXPLORER.EXE """ & txtRestorePath.Text & """", AppWinStyle.MaximizedFocus)

    End Sub
End Class
