Public Class frmAttaindenceRegForm

    ''To Set Appearance Themes for entire applications.
    ''Build new themes,use themes to form & controls,as preferred.

    Dim strTopImage As String
    ''' <summary>
    ''' Together with strTopImage, these hold the full paths picked for each image part. An empty
    ''' string means nothing was picked since the last selection change or reset, which the save in
    ''' update mode reads as "leave that column unchanged".
    ''' </summary>
    Dim strFormImage As String
    Dim strButtonDefaultImage As String
    Dim strButtonMousehoverImage As String

    ''' <summary>
    ''' Holds the "Theme" table filled by the load routine and cleared and refilled after each save,
    ''' and the selection handler reads its rows through Tables(0).
    ''' </summary>
    Dim dsDataset As New DataSet
    ''' <summary>
    ''' While True, the selection handler clears the previews and returns before reading any row. It
    ''' is set during load and while Button7 rebinds the list, so those rebindings do not decode
    ''' images halfway through.
    ''' </summary>
    Dim blnFormLoading As Boolean
    ''' <summary>
    ''' True only between the load routine finding a saved theme name in the list and the end of
    ''' that load, and the Finally block there sets it back to False.
    ''' </summary>
    Dim blnLoadTheme As Boolean
    ''' <summary>
    ''' Set by the selection handler when the chosen name has no row in dsDataset, which sends the
    ''' save into insert mode instead of update mode.
    ''' </summary>
    Dim blnNewTheme As Boolean
    ''' <summary>
    ''' Holds the decoded mouse-hover image that BtnMouseoverEffect places on a button. It is set
    ''' only when a saved theme is loaded, and cleared when the "do not use any theme" flag is on.
    ''' </summary>
    Dim imgButtonMousehover As System.Drawing.Image
    ''' <summary>
    ''' The hover effect copies the mouse hover image that the load step keeps, and the leave effect
    ''' copies whatever background Button6 holds. So the images the load step places there are what
    ''' other buttons show.
    ''' </summary>
    Public Sub BtnMouseoverEffect(ByVal myBtn As System.Windows.Forms.Button)
        myBtn.BackgroundImage = imgButtonMousehover
    End Sub
    Public Sub btmMouseLeaveEffect(ByVal myBtn As System.Windows.Forms.Button)
        myBtn.BackgroundImage = Button6.BackgroundImage
    End Sub

    ''' <summary>
    ''' Picks the top panel image. The path is cleared before the dialog opens, so cancelling leaves
    ''' it empty and an update-mode save skips this column, even though the preview still shows the
    ''' earlier image.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'Open dialog Box.
        strTopImage = ""
        Dim openFD As OpenFileDialog = New OpenFileDialog
        ' The first filter entry shows only files ending in .jpeg, and the second shows every
        ' file, so any format Image.FromFile can decode may be chosen.
        openFD.Filter = "All Files (*.jpeg)|*.jpeg|All Files (*.*)|*.*"
        If openFD.ShowDialog() <> DialogResult.Cancel Then
            btnSetTopPanelBackground.BackgroundImage = System.Drawing.Image.FromFile(openFD.FileName)
            strTopImage = openFD.FileName

        End If

    End Sub

    ''' <summary>
    ''' Same steps as the top panel picker, applied to the form background path and preview.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        strFormImage = ""
        Dim openFD As OpenFileDialog = New OpenFileDialog
        openFD.Filter = "All Files (*.jpeg)|*.jpeg|All Files (*.*)|*.*"
        If openFD.ShowDialog() <> DialogResult.Cancel Then
            btnSetFormBackground.BackgroundImage = System.Drawing.Image.FromFile(openFD.FileName)
            strFormImage = openFD.FileName

        End If
    End Sub

    ''' <summary>
    ''' Same steps as the top panel picker, applied to the default button image path and preview.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        strButtonDefaultImage = ""
        Dim openFD As OpenFileDialog = New OpenFileDialog
        openFD.Filter = "All Files (*.jpeg)|*.jpeg|All Files (*.*)|*.*"
        If openFD.ShowDialog() <> DialogResult.Cancel Then
            btnSetButtonDefaultBackground.BackgroundImage = System.Drawing.Image.FromFile(openFD.FileName)
            strButtonDefaultImage = openFD.FileName

        End If
    End Sub

    ''' <summary>
    ''' Same steps as the top panel picker, applied to the mouse-hover image path and preview.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        strButtonMousehoverImage = ""
        Dim openFD As OpenFileDialog = New OpenFileDialog
        openFD.Filter = "All Files (*.jpeg)|*.jpeg|All Files (*.*)|*.*"
        If openFD.ShowDialog() <> DialogResult.Cancel Then
            btnSetButtonMouseHoverBackground.BackgroundImage = System.Drawing.Image.FromFile(openFD.FileName)
            strButtonMousehoverImage = openFD.FileName

        End If
    End Sub

    ''' <summary>
    ''' Saves the selected theme. A name with no stored row is inserted with all four images in one
    ''' row, and an existing name gets a separate UPDATE for each image path that is not empty.
    ''' Afterwards dsDataset is reloaded so later selections see the new bytes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' ADD Button Clicked.
        'Save Newly Defined Theme.
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Leaving here still runs the Finally block, so the wait cursor is reset.
            If cboThemeList.SelectedIndex = -1 Then Exit Sub
            ' Insert mode needs all four paths, because the single INSERT writes every image
            ' column at once.
            If blnNewTheme Then

                'if New theme Has Selected,Validate that all image selected for the new theme.BlankImage are block while saving.
                If strTopImage = "" Or strFormImage = "" Or strButtonDefaultImage = "" Or strButtonMousehoverImage = "" Then
                    MsgBox("Please give all Background images Top,Form,Default Button,MouseHoverButton etc.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ''Save New Theme Info: Only 1 record should be saved..
                Dim strTargetName As String
                ' Each picked image is first copied into the startup folder under its own file
                ' name, and the bytes are then read from that copy rather than from the original
                ' path.
                strTargetName = Application.StartupPath
                'copy the image to Application Startup path .

                strTargetName = strTargetName & "\" & My.Computer.FileSystem.GetName(strTopImage)
                FileCopy(strTopImage, strTargetName)
                'Read the copied file at Startup Path ,then upload on table.
                Dim objImageFile As New System.IO.FileStream(Trim(strTargetName), IO.FileMode.Open)
                ' The upper bound is Length - 1, so a 2048-byte file gives indices 0 through 2047,
                ' and one Read call fills the array.
                Dim arrImageData(objImageFile.Length - 1) As Byte
                objImageFile.Read(arrImageData, 0, objImageFile.Length)

                TPFormMain.StrSql = "Insert Into [EnterPrize Theme Collection] (ThemeName,TopPanelBackground,FormBackground,ButtonDefaultBackground,ButtonMouseHoverBackground) Values  " & _
                                    " (@ThemeName,@TopPanelBackground,@FormBackground,@ButtonDefaultBackground,@ButtonMouseHoverBackground)"
                TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
                ' A timeout of 0 lets the command wait with no time limit, which matters for large
                ' image uploads.
                TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                ' SqlClient binds parameters by name, so adding them one image at a time in this
                ' order matches the placeholders in the INSERT text.
                TPFormMain.sqlCmdTPForms.Parameters.Add("@ThemeName", SqlDbType.NVarChar).Value = cboThemeList.Text
                TPFormMain.sqlCmdTPForms.Parameters.Add("@TopPanelBackground", SqlDbType.VarBinary).Value = arrImageData
                objImageFile.Close()
                'FormBackground
                strTargetName = Application.StartupPath & "\" & My.Computer.FileSystem.GetName(strFormImage)
                FileCopy(strFormImage, strTargetName)
                objImageFile = New System.IO.FileStream(Trim(strTargetName), IO.FileMode.Open)
                ' ReDim without Preserve creates a new array, so the bytes already given to the
                ' previous parameter stay untouched while the next file is read.
                ReDim arrImageData(objImageFile.Length - 1)
                objImageFile.Read(arrImageData, 0, objImageFile.Length)
                TPFormMain.sqlCmdTPForms.Parameters.Add("@FormBackground", SqlDbType.VarBinary).Value = arrImageData
                objImageFile.Close()

                'ButtonDefaultBackground
                strTargetName = Application.StartupPath & "\" & My.Computer.FileSystem.GetName(strButtonDefaultImage)
                FileCopy(strButtonDefaultImage, strTargetName)
                objImageFile = New System.IO.FileStream(Trim(strTargetName), IO.FileMode.Open)
                ReDim arrImageData(objImageFile.Length - 1)
                objImageFile.Read(arrImageData, 0, objImageFile.Length)
                TPFormMain.sqlCmdTPForms.Parameters.Add("@ButtonDefaultBackground", SqlDbType.VarBinary).Value = arrImageData
                objImageFile.Close()

                'ButtonMouseHoverBackground
                strTargetName = Application.StartupPath & "\" & My.Computer.FileSystem.GetName(strButtonMousehoverImage)
                FileCopy(strButtonMousehoverImage, strTargetName)
                objImageFile = New System.IO.FileStream(Trim(strTargetName), IO.FileMode.Open)
                ReDim arrImageData(objImageFile.Length - 1)
                objImageFile.Read(arrImageData, 0, objImageFile.Length)
                TPFormMain.sqlCmdTPForms.Parameters.Add("@ButtonMouseHoverBackground", SqlDbType.VarBinary).Value = arrImageData
                objImageFile.Close()

                'Upload the New Theme info to Appearance Themes.
                TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

            Else
                ' THIS IS UPDATE MODE.SOME OF THE FEATURES OF THE PREVIOUS THEME WERE UPDATED.
                ''Update Specific Images

                Dim strTargetName As String
                ' In update mode each non-empty path runs its own UPDATE. For example, picking
                ' only a new form image runs just the FormBackground statement and leaves the
                ' other three columns as stored.
                TPFormMain.StrSql = ""
                If Trim(strTopImage) <> "" Then


                    strTargetName = Application.StartupPath

                    'copy the image to Application Startup path .

                    strTargetName = strTargetName & "\" & My.Computer.FileSystem.GetName(strTopImage)

                    FileCopy(strTopImage, strTargetName)
                    'Read the copied file at Startup Path ,then upload on table.
                    Dim objImageFile As New System.IO.FileStream(Trim(strTargetName), IO.FileMode.Open)
                    Dim arrImageData(objImageFile.Length - 1) As Byte
                    objImageFile.Read(arrImageData, 0, objImageFile.Length)
                    objImageFile.Close()

                    ' Both the column and the parameter are upper-cased, so a theme shown as
                    ' "Ocean" matches a stored "OCEAN" or "ocean".
                    TPFormMain.StrSql = "Update [EnterPrize Theme Collection] Set TopPanelBackground=@TopPanelBackground Where Upper(ThemeName)=@ThemeName"
                    TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)

                    TPFormMain.sqlCmdTPForms.Parameters.Add("@TopPanelBackground", SqlDbType.VarBinary).Value = arrImageData
                    TPFormMain.sqlCmdTPForms.Parameters.Add("@ThemeName", SqlDbType.NVarChar).Value = UCase(cboThemeList.Text)
                    TPFormMain.sqlCmdTPForms.CommandTimeout = 0
                    TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

                End If


                ' Same copy, read and UPDATE steps as the top panel block, using its own stream
                ' and array names, for the form background column.
                If Trim(strFormImage) <> "" Then
                    'FormBackground
                    strTargetName = Application.StartupPath & "\" & My.Computer.FileSystem.GetName(strFormImage)
                    FileCopy(strFormImage, strTargetName)
                    Dim objImageFile1 As New System.IO.FileStream(Trim(strTargetName), IO.FileMode.Open)
                    Dim arrImageData_1(objImageFile1.Length - 1) As Byte

                    objImageFile1.Read(arrImageData_1, 0, objImageFile1.Length)
                    objImageFile1.Close()
                    TPFormMain.StrSql = "Update [EnterPrize Theme Collection] Set FormBackground=@FormBackground Where Upper(ThemeName)=@ThemeName"
                    TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)

                    TPFormMain.sqlCmdTPForms.Parameters.Add("@FormBackground", SqlDbType.VarBinary).Value = arrImageData_1
                    TPFormMain.sqlCmdTPForms.Parameters.Add("@ThemeName", SqlDbType.NVarChar).Value = UCase(cboThemeList.Text)
                    TPFormMain.sqlCmdTPForms.CommandTimeout = 0

                    TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                End If


                ' Same steps for the default button column.
                If Trim(strButtonDefaultImage) <> "" Then
                    'ButtonDefaultBackground
                    strTargetName = Application.StartupPath & "\" & My.Computer.FileSystem.GetName(strButtonDefaultImage)
                    FileCopy(strButtonDefaultImage, strTargetName)
                    Dim objImageFile2 As New System.IO.FileStream(Trim(strTargetName), IO.FileMode.Open)
                    Dim arrImageData_2(objImageFile2.Length - 1) As Byte

                    objImageFile2.Read(arrImageData_2, 0, objImageFile2.Length)
                    objImageFile2.Close()
                    TPFormMain.StrSql = "Update [EnterPrize Theme Collection] Set ButtonDefaultBackground=@ButtonDefaultBackground Where Upper(ThemeName)=@ThemeName"
                    TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)


                    TPFormMain.sqlCmdTPForms.Parameters.Add("@ButtonDefaultBackground", SqlDbType.VarBinary).Value = arrImageData_2
                    TPFormMain.sqlCmdTPForms.Parameters.Add("@ThemeName", SqlDbType.NVarChar).Value = UCase(cboThemeList.Text)
                    TPFormMain.sqlCmdTPForms.CommandTimeout = 0

                    TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                End If


                ' Same steps for the mouse-hover column.
                If Trim(strButtonMousehoverImage) <> "" Then
                    'ButtonMouseHoverBackground
                    strTargetName = Application.StartupPath & "\" & My.Computer.FileSystem.GetName(strButtonMousehoverImage)
                    FileCopy(strButtonMousehoverImage, strTargetName)
                    Dim objImageFile3 As New System.IO.FileStream(Trim(strTargetName), IO.FileMode.Open)
                    Dim arrImageData_3(objImageFile3.Length - 1) As Byte

                    objImageFile3.Read(arrImageData_3, 0, objImageFile3.Length)
                    objImageFile3.Close()
                    TPFormMain.StrSql = "Update [EnterPrize Theme Collection] Set ButtonMouseHoverBackground=@ButtonMouseHoverBackground Where Upper(ThemeName)=@ThemeName"
                    TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)

                    TPFormMain.sqlCmdTPForms.Parameters.Add("@ButtonMouseHoverBackground", SqlDbType.VarBinary).Value = arrImageData_3
                    TPFormMain.sqlCmdTPForms.Parameters.Add("@ThemeName", SqlDbType.NVarChar).Value = UCase(cboThemeList.Text)
                    TPFormMain.sqlCmdTPForms.CommandTimeout = 0

                    TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
                End If
            End If

            'Load dsThemes after completion.
            dsDataset.Clear()
            TPFormMain.StrSql = "Select * From [EnterPrize Theme Collection] Where ThemeName Is Not Null And ThemeName <> '' " & _
                                "Order By ThemeName"
            Dim adpTemp As New SqlClient.SqlDataAdapter
            adpTemp = New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)

            adpTemp.Fill(dsDataset, "Theme")
            ' Reset after a successful save, so selecting the same name again takes update mode.
            blnNewTheme = False
            MsgBox("Theme Saved Successfully.", MsgBoxStyle.Information)

        Catch ex As Exception
            ' The error is logged under this method's name. blnNewTheme keeps its value, so a
            ' failed insert can be retried in insert mode.
            Errors.LogError(ex.Message, "Button3_Click", True)
        Finally

            ' Clears the shared SQL text and command on TPFormMain so that they do not carry this
            ' form's statement into other callers.
            TPFormMain.StrSql = Nothing
            TPFormMain.sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs the load routine again when the form closes, so the settings file, including one just
    ''' written by the apply button, is read again and TPFormMain's theme flags are updated from it.
    ''' </summary>
    Private Sub frmAttaindenceRegForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmAttaindenceRegForm_Load(sender, e)

    End Sub

    ''' <summary>
    ''' Fills the theme list, restores the saved choice from the settings text file, and loads the
    ''' matching previews. Only when the saved name is found does it also load the images that the
    ''' hover helpers and the form's background controls use.
    ''' </summary>
    Public Sub frmAttaindenceRegForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnFormLoading = True
            blnLoadTheme = False

            ' The connection is created only when it is closed. Its string comes from passing
            ' TPFormMain's stored value through DecryptString.
            If TPFormMain.cnTpForms.State = ConnectionState.Closed Then
                TPFormMain.strSqlConnection = TPFormMain.DecryptString(TPFormMain.strRegConnectionString)
                TPFormMain.cnTpForms = New SqlClient.SqlConnection(TPFormMain.strSqlConnection)
                TPFormMain.cnTpForms.Open()
            End If

            TPFormMain.StrSql = "Select * From [EnterPrize Theme Collection] Where ThemeName Is Not Null And ThemeName <> '' " & _
                                "Order By ThemeName"
            Dim adpTemp As New SqlClient.SqlDataAdapter
            adpTemp = New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)

            adpTemp.Fill(dsDataset, "Theme")


            Dim dtThemeNames As New DataTable
            ' ToTable with True keeps only distinct ThemeName values, so a name stored in several
            ' rows appears once in the list.
            dtThemeNames = dsDataset.Tables(0).DefaultView.ToTable(True, "ThemeName")
            cboThemeList.DataSource = dtThemeNames
            cboThemeList.DisplayMember = dtThemeNames.Columns(0).ColumnName
            Dim splitTheme
            Dim strThemeName As String
            Dim intSelectedIndex As Integer = -1
            ' The file holds one line in the form name***doNotUseFlag***useDefaultFlag, as written
            ' by Button13.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\" & "GalreRen Background.txt") Then

                ' The file exists
                splitTheme = Split(Trim((System.IO.File.ReadAllText(Application.StartupPath & "\" & "GalreRen Background.txt"))), "***")

                ' Split on "***" needs at least two parts before the flags are checked. The two
                ' flags are always the last two parts, counted from the end.
                If splitTheme.length >= 2 Then
                    ' "Do not use" is checked before "use default", so it wins when both flags are
                    ' 1. Only the first character of each part is compared, so a trailing line
                    ' break after the last flag has no effect.
                    If Strings.Left((CType(splitTheme(splitTheme.length - 2), String)), 1) = "1" Then
                        TPFormMain.blnDonotUseAnyTheme = True
                        chkDoNotUseTheme.Checked = True
                        chkUseSelectedTheme.Checked = False
                    ElseIf Strings.Left((CType(splitTheme(splitTheme.length - 1), String)), 1) = "1" Then


                        TPFormMain.blnUseDefaultScheme = True
                        TPFormMain.blnDonotUseAnyTheme = False
                        chkUseDefaultTheme.Checked = True
                        chkDoNotUseTheme.Checked = False
                        chkUseSelectedTheme.Checked = False
                    Else
                        ''Special case To Load theme:
                        TPFormMain.blnDonotUseAnyTheme = False
                        TPFormMain.blnUseDefaultScheme = False

                        ' With both flags 0, the theme name is the first part. For example,
                        ' "Ocean***0***0" gives "Ocean".
                        strThemeName = splitTheme(0).ToString

                    End If

                End If
            End If


            ' strThemeName stays Nothing when no name was read, and VB Trim turns that into an
            ' empty string, so the search is skipped.
            If Trim(strThemeName) <> "" And (cboThemeList.Items.Count > 0) Then
                For intThemeCnt As Integer = 0 To cboThemeList.Items.Count - 1
                    ' Each item is a row view of the bound table, and column 0 is the theme name,
                    ' compared here without case and surrounding spaces.
                    If UCase(Trim(strThemeName)) = UCase(Trim(CType(cboThemeList.Items(intThemeCnt)(0), String))) Then
                        intSelectedIndex = intThemeCnt
                        chkUseSelectedTheme.Checked = True
                        chkDoNotUseTheme.Checked = False
                        blnLoadTheme = True
                        Exit For
                    Else
                        ' Every non-matching pass sets the index to 0, so a saved name that is not
                        ' in the list ends on the first theme. A match exits the loop with its own
                        ' index and sets blnLoadTheme.
                        intSelectedIndex = 0  'Show the first theme if the saved theme is not matched.
                    End If

                Next

            End If
            ' Cleared before SelectedIndex is set so that the selection event it raises loads the
            ' previews.
            blnFormLoading = False
            If intSelectedIndex >= 0 Then

                cboThemeList.SelectedIndex = intSelectedIndex

            End If
            ' The direct call also covers the case where the index already had this value and no
            ' selection event was raised.
            cboThemeList_SelectedIndexChanged(sender, e)
            ' TPFormMain.blnDonotUseAnyTheme is only changed in some branches above, so its
            ' existing value applies when the settings file is missing or too short.
            If TPFormMain.blnDonotUseAnyTheme Then
                btnbackGround.BackgroundImage = Nothing
                Button5.BackgroundImage = Nothing  'Form Background.
                Button6.BackgroundImage = Nothing ''Button Default BackGround Parameter 
                imgButtonMousehover = Nothing
            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmAttaindenceRegForm_Load", True)
        Finally

            ' Resetting both flags here means later selections only change the previews, even when
            ' load failed partway.
            blnFormLoading = False
            blnLoadTheme = False
        End Try
    End Sub

    ''' <summary>
    ''' Every selection change first discards the picked paths and all previews, so unsaved picked
    ''' images are lost when another theme is chosen.
    ''' </summary>
    Private Sub cboThemeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboThemeList.SelectedIndexChanged
        'update the Pictureboxes
        strTopImage = ""
        strFormImage = ""
        strButtonDefaultImage = ""
        strButtonMousehoverImage = ""
        btnSetTopPanelBackground.BackgroundImage = Nothing
        Panel3.BackgroundImage = Nothing
        btnSetFormBackground.BackgroundImage = Nothing
        Panel2.BackgroundImage = Nothing
        btnSetButtonDefaultBackground.BackgroundImage = Nothing
        btnSetButtonMouseHoverBackground.BackgroundImage = Nothing
        Button8.BackgroundImage = Nothing

        Panel2.Visible = False

        If cboThemeList.SelectedIndex = -1 Or blnFormLoading Then Exit Sub
        'Accept Byte array in buffer
        Dim memImageData As New System.IO.MemoryStream
        Dim arrImageDataBytes() As Byte

        'Extract the column and convert to Bitmap
        Dim strSelTheme As String = Replace(CType(cboThemeList.Items(cboThemeList.SelectedIndex)(0), String), "'", "''")
        ' A name with no row here is one added by Button7 and not yet saved, which sets
        ' blnNewTheme instead of loading previews.
        If dsDataset.Tables(0).Select("ThemeName='" + strSelTheme + "'").Length > 0 Then
            Panel2.Visible = True
            blnNewTheme = False

            ' Each image column of the first matching row is wrapped in a MemoryStream and decoded
            ' into a Bitmap for the preview button.
            arrImageDataBytes = IIf(IsDBNull(dsDataset.Tables(0).Select("ThemeName='" + strSelTheme + "'")(0)("TopPanelBackground")), "", dsDataset.Tables(0).Select("ThemeName='" + strSelTheme + "'")(0)("TopPanelBackground"))

            'Create a memory stream out of the buffer
            memImageData = New System.IO.MemoryStream(arrImageDataBytes)

            'Convert the memory stream to bitmap
            Dim mBitmap As New System.Drawing.Bitmap(memImageData)
            btnSetTopPanelBackground.BackgroundImage = mBitmap
            ' Panel3, Panel2 and Button8 mirror the top, form and default-button previews. The
            ' mouse-hover image is shown only on its own picker button.
            Panel3.BackgroundImage = btnSetTopPanelBackground.BackgroundImage
            arrImageDataBytes = IIf(IsDBNull(dsDataset.Tables(0).Select("ThemeName='" + strSelTheme + "'")(0)("FormBackground")), "", dsDataset.Tables(0).Select("ThemeName='" + strSelTheme + "'")(0)("FormBackground"))
            memImageData = New System.IO.MemoryStream(arrImageDataBytes)

            'Convert the memory stream to bitmap
            mBitmap = New System.Drawing.Bitmap(memImageData)
            btnSetFormBackground.BackgroundImage = mBitmap
            Panel2.BackgroundImage = btnSetFormBackground.BackgroundImage

            arrImageDataBytes = IIf(IsDBNull(dsDataset.Tables(0).Select("ThemeName='" + strSelTheme + "'")(0)("ButtonDefaultBackground")), "", dsDataset.Tables(0).Select("ThemeName='" + strSelTheme + "'")(0)("ButtonDefaultBackground"))
            memImageData = New System.IO.MemoryStream(arrImageDataBytes)

            'Convert the memory stream to bitmap
            mBitmap = New System.Drawing.Bitmap(memImageData)
            btnSetButtonDefaultBackground.BackgroundImage = mBitmap
            Button8.BackgroundImage = btnSetButtonDefaultBackground.BackgroundImage
            arrImageDataBytes = IIf(IsDBNull(dsDataset.Tables(0).Select("ThemeName='" + strSelTheme + "'")(0)("ButtonMouseHoverBackground")), "", dsDataset.Tables(0).Select("ThemeName='" + strSelTheme + "'")(0)("ButtonMouseHoverBackground"))
            memImageData = New System.IO.MemoryStream(arrImageDataBytes)

            'Convert the memory stream to bitmap
            mBitmap = New System.Drawing.Bitmap(memImageData)
            btnSetButtonMouseHoverBackground.BackgroundImage = mBitmap
            ' blnLoadTheme is true only while the form loads and the saved theme name matched.
            ' Only then are the theme images copied onto btnbackGround, Button5, Button6 and the
            ' mouse hover image. Later selections change the preview alone.
            If blnLoadTheme Then
                btnbackGround.BackgroundImage = btnSetTopPanelBackground.BackgroundImage
                Button5.BackgroundImage = btnSetFormBackground.BackgroundImage
                Button6.BackgroundImage = btnSetButtonDefaultBackground.BackgroundImage
                imgButtonMousehover = btnSetButtonMouseHoverBackground.BackgroundImage

            End If
        Else
            blnNewTheme = True
        End If


    End Sub

    ''' <summary>
    ''' Writes the settings file and closes the form. The only check is that "use selected theme"
    ''' has a theme chosen, so all three boxes may be unchecked, which writes 0 for both flags.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        'apply the background as choice
        If chkUseSelectedTheme.Checked And cboThemeList.SelectedIndex = -1 Then
            MsgBox("Please select the Theme & then apply.", MsgBoxStyle.Information)
            Exit Sub

        End If
        'Save in text file.
        Dim strTargetName As String = Application.StartupPath & "\" & "GalreRen Background.txt"
        ' File number 1 is opened in Output mode, which replaces the earlier contents of the
        ' settings file.
        FileOpen(1, strTargetName, OpenMode.Output)
        'FieldSeperator:***
        'Note : Selected Theme,Do not use any theme flag,Use default theme flag.
        PrintLine(1, Trim(IIf(cboThemeList.Text = "", "", cboThemeList.Text) + "***" + (IIf(chkDoNotUseTheme.Checked, 1, 0)).ToString) & "***" & (IIf(chkUseDefaultTheme.Checked, 1, 0)).ToString)
        FileClose(1)

        MsgBox("Appearance settings saved succesfully.To get the effect Close & Re-Open the EnterPrize Application.", MsgBoxStyle.Information)
        ' Closing raises FormClosed, which runs the load routine again.
        Me.Close()


    End Sub

    ''' <summary>
    ''' Checking one of the three theme boxes clears the other two, so at most one stays checked.
    ''' Unchecking leaves the others as they are.
    ''' </summary>
    Private Sub chkDoNotUseTheme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoNotUseTheme.Click
        If chkDoNotUseTheme.Checked Then
            chkUseSelectedTheme.Checked = False
            chkUseDefaultTheme.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the "do not use" box, for "use selected theme".
    ''' </summary>
    Private Sub chkUseSelectedTheme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseSelectedTheme.Click
        If chkUseSelectedTheme.Checked Then
            chkDoNotUseTheme.Checked = False
            chkUseDefaultTheme.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Adds a typed theme name to the bound list only. No row is stored until the save button runs,
    ''' which then takes insert mode because the selection handler finds no row for the name.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            'Enter any Theme Name,If unique,add it to the list to select the Backgrounds.

            'Reset the Background image names.
            strTopImage = ""
            strFormImage = ""
            strButtonDefaultImage = ""
            strButtonMousehoverImage = ""
            Dim strNewTheme As String
            strNewTheme = InputBox("Enter the Theme Name.", "GalreRen EnterPrize")

            If Trim(strNewTheme) <> "" Then
                'Check That Item Is not Added .
                If cboThemeList.FindStringExact(strNewTheme) = -1 Then
                    ' Set while the table is changed and rebound, so the selection events raised
                    ' here return without decoding images.
                    blnFormLoading = True
                    Dim dtThemeNames As New DataTable
                    ' The data source is the DataTable bound by the load routine, and the new row
                    ' is added to that same table.
                    dtThemeNames = cboThemeList.DataSource
                    Dim datRow As DataRow = dtThemeNames.NewRow
                    datRow(0) = strNewTheme
                    dtThemeNames.Rows.Add(datRow)
                    cboThemeList.DataSource = dtThemeNames
                    cboThemeList.DisplayMember = dtThemeNames.Columns(0).ColumnName
                    blnFormLoading = False
                    ' The flag is cleared first so that selecting the new last item runs the
                    ' selection handler fully, which finds no row and sets blnNewTheme.
                    cboThemeList.SelectedIndex = cboThemeList.Items.Count - 1
                Else
                    MsgBox("The Theme named " & strNewTheme & " is already defined.", MsgBoxStyle.Information)
                End If

            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "Button7_Click", True)
        Finally
            blnFormLoading = False
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Same rule as the "do not use" box, for "use default theme".
    ''' </summary>
    Private Sub chkUseDefaultTheme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseDefaultTheme.Click
        If chkUseDefaultTheme.Checked Then
            chkUseSelectedTheme.Checked = False
            chkDoNotUseTheme.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which runs the load routine again.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

    End Sub
End Class
