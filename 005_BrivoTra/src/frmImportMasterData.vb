' Lets a user load employee records from an attendance system's Access database into a grid, tick
' the rows they want, and insert the ticked rows as new employees into the application's SQL
' Server tables. btnImport_Click reads the Employee table through OleDb and fills grid columns 1
' to 18, with column 0 as the tick box that chkSelectAll toggles. butImportSelectedRecord_Click
' walks the ticked rows, checks the license head-count limit, takes new keys from
' GenerateAssesseeNo and GenerateEmpId, and binds each row's cells into one two-statement insert.
' The methods share the module-level StrSql, sqlCmdTPForms and cnTpForms, so the order in which
' they set and clear these matters.
Imports System.Data.SqlClient

Public Class frmImportMasterData

    ''' <summary>
    ''' The dialog picks a folder, not a file; btnImport_Click adds the database file name to
    ''' whatever path ends up in txtDBPath.
    ''' </summary>
    Private Sub lnkBrowse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowse.LinkClicked
        Dim FolderB As New FolderBrowserDialog
        If FolderB.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            txtDBPath.Text = FolderB.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Errors after the checks below go to L1, which logs them and resumes at L0 so the reader and
    ''' connection are still closed.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        On Error GoTo L1
        Dim StrConn As String
        Dim cnTemp As New OleDb.OleDbConnection

        If cboAttendanceType.SelectedIndex = -1 Then
            MsgBox("Select the Attendance System.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If Trim(txtDBPath.Text) = "" Then
            MsgBox("Databse Path cannot blank.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Read-only users without admin rights leave quietly, with no message.
        If (blnReadOnly = True And blnAdminLevel = False) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' A folder of C:\Att gives the data source C:\Att\eBiome.mdb, opened with the Jet 4.0 OLE
        ' DB provider.
        StrConn = txtDBPath.Text & "\" & "eBiome.mdb"
        StrConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & StrConn
        cnTemp.ConnectionString = StrConn
        cnTemp.Open()

        StrSql = "Select * From Employee Order By FirstName,FathersName,LastName "
        Dim oledbCmd As New OleDb.OleDbCommand(StrSql, cnTemp)
        Dim oledbrdr As OleDb.OleDbDataReader
        oledbrdr = oledbCmd.ExecuteReader
        ' Clears every cell, tick boxes included, so a second import does not mix with rows from
        ' an earlier one.
        sprEmployeeInfo_Sheet1.ClearRange(0, 0, sprEmployeeInfo_Sheet1.RowCount, sprEmployeeInfo_Sheet1.ColumnCount, True)
        Dim lngCounter As Long = 0
        ' lngCounter moves on only for records with a non-blank FirstName, so records without one
        ' leave no gap in the grid.
        While oledbrdr.Read

            ' The grid grows one row at a time as records arrive; a row added for a record that is
            ' then skipped is reused by the next record.
            If lngCounter >= sprEmployeeInfo_Sheet1.RowCount Then sprEmployeeInfo_Sheet1.RowCount = lngCounter + 1
            If IIf(IsDBNull(oledbrdr("FirstName")) = True, "", oledbrdr("FirstName")) <> "" Then
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 1).Text = IIf(IsDBNull(oledbrdr("EmployeeCode")) = True, "", oledbrdr("EmployeeCode"))
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 2).Text = IIf(IsDBNull(oledbrdr("FirstName")) = True, "", oledbrdr("FirstName"))
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 3).Text = IIf(IsDBNull(oledbrdr("FathersName")) = True, "", oledbrdr("FathersName"))
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 4).Text = IIf(IsDBNull(oledbrdr("LastName")) = True, "", oledbrdr("LastName"))
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 5).Text = IIf(IsDBNull(oledbrdr("DisplayName")) = True, "", oledbrdr("DisplayName"))

                ' Address is split on commas into columns 6 to 8; "A,B,C,D" shows A, B and C and
                ' drops D.
                Dim arrAddress = Split(IIf(IsDBNull(oledbrdr("Address")) = True, "", oledbrdr("Address")), ",")

                ' Resume Next covers address lines that have fewer than three parts. The handler
                ' is set back to L1 after the three address cells, so later errors in the loop
                ' still jump to L1.
                On Error Resume Next

                sprEmployeeInfo_Sheet1.Cells(lngCounter, 6).Text = arrAddress(0)
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 7).Text = arrAddress(1)
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 8).Text = arrAddress(2)
                On Error GoTo L1

                sprEmployeeInfo_Sheet1.Cells(lngCounter, 9).Text = IIf(IsDBNull(oledbrdr("City")) = True, "", oledbrdr("City"))
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 10).Text = IIf(IsDBNull(oledbrdr("State")) = True, "", oledbrdr("State"))
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 11).Text = IIf(IsDBNull(oledbrdr("Zip")) = True, "", oledbrdr("Zip"))
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 12).Text = IIf(IsDBNull(oledbrdr("Gender")) = True, "", oledbrdr("Gender"))
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 13).Text = IIf(IsDBNull(oledbrdr("Designation")) = True, "", oledbrdr("Designation"))

                ' Dates are shown as dd/MM/yyyy, so 5 March 1990 becomes 05/03/1990; a null or
                ' non-date value leaves the cell blank.
                If IsDBNull(oledbrdr("DOB")) = False Then
                    If IsDate(oledbrdr("DOB")) = True Then sprEmployeeInfo_Sheet1.Cells(lngCounter, 14).Text = Format(oledbrdr("DOB"), "dd/MM/yyyy")
                End If

                If IsDBNull(oledbrdr("DOJ")) = False Then
                    If IsDate(oledbrdr("DOJ")) = True Then sprEmployeeInfo_Sheet1.Cells(lngCounter, 15).Text = Format(oledbrdr("DOJ"), "dd/MM/yyyy")
                End If

                If IsDBNull(oledbrdr("LeavingDate")) = False Then
                    If IsDate(oledbrdr("LeavingDate")) = True Then sprEmployeeInfo_Sheet1.Cells(lngCounter, 16).Text = Format(oledbrdr("LeavingDate"), "dd/MM/yyyy")
                End If

                sprEmployeeInfo_Sheet1.Cells(lngCounter, 17).Text = IIf(IsDBNull(oledbrdr("HomePhone")) = True, "", oledbrdr("HomePhone"))
                sprEmployeeInfo_Sheet1.Cells(lngCounter, 18).Text = IIf(IsDBNull(oledbrdr("Password")) = True, "", oledbrdr("Password"))
                lngCounter = lngCounter + 1
            End If
        End While
L0:
        ' The reader may be Nothing if the error came before ExecuteReader, so it is tested before
        ' Close.
        If oledbrdr IsNot Nothing Then oledbrdr.Close()
        cnTemp.Close()
        oledbCmd = Nothing
        Exit Sub
L1:
        Errors.LogError(Err.Description, "frmImportMasterData btnImport_Click", True)
        Errors.ReportErrors()
        Resume L0
    End Sub

    Private Sub btnImport_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.MouseHover
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(btnImport)
    End Sub

    Private Sub btnImport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.MouseLeave
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnImport)
    End Sub

    Private Sub btnCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseHover
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(btnCancel)
    End Sub

    Private Sub btnCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseLeave
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnCancel)
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Errors jump to L2, which logs them and resumes at L1 to put the cursor back.
    ''' </summary>
    Private Sub butImportSelectedRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butImportSelectedRecord.Click
        On Error GoTo L2

        Me.Cursor = Cursors.WaitCursor

        If (blnReadOnly = True And blnAdminLevel = False) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The current head count is the starting point for the license limit below; each inserted
        ' row adds one to it.
        StrSql = "Select Count(*) From [EmployeeInfo]"
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        Dim lngEmpCount As Long = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar) = True, 0, sqlCmdTPForms.ExecuteScalar)
        Dim intAssesseeNo As Integer, intEmpId As Integer
        Dim lngNewCount As Long

        Dim lngRowId As Integer
        ' Only rows up to NonEmptyRowCount whose column 0 tick box is True are imported.
        For lngRowId = 0 To sprEmployeeInfo_Sheet1.NonEmptyRowCount - 1
            If sprEmployeeInfo_Sheet1.Cells(lngRowId, 0).Value = True Then

                lngNewCount = lngEmpCount + 1

                ' When a row would go over the limit, the method exits with no message, and rows
                ' inserted before it stay inserted.
                If LicenseType = License_Type.DEMO_ACTIVE Or LicenseType = License_Type.LIC_FREE Then
                    If lngNewCount > MaxEmployeeAllowedInDemo Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                ElseIf LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER Then
                    If EmployeeStrength > 0 Then
                        ' The limit allows 5% above EmployeeStrength, rounded down: 100 allows
                        ' 105, so the 106th employee stops the import; 30 allows 30 + Int(1.5) =
                        ' 31.
                        If lngNewCount > EmployeeStrength + Int(EmployeeStrength * 0.05) Then
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                End If

                ' Both keys come from Max + 1, and each row is inserted before the next row asks
                ' for new keys, so ticked rows get increasing numbers. GenerateEmpId sets StrSql
                ' to Nothing, so the insert text must be built after this call.
                intAssesseeNo = GenerateAssesseeNo()
                intEmpId = GenerateEmpId()

                ' Values are positional, and each @cN carries the text of grid column N. Middle
                ' name fills both FatherName and MiddleName, City fills both City and District,
                ' Phone No goes to CellNo, Employee Code goes to EmpID and Display Name goes to
                ' NameOnCheck. The loop below binds only columns 1 to 18, which matches the
                ' highest placeholder.
                StrSql = "Insert Into [AssesseeLinkTable] (AssesseeNo,DeductorId) Values (@AssesseeNo,@DeductorId)" & vbCrLf & "Insert Into [EmployeeInfo] " & _
                        "(DeductorId,EmployeeId,AssesseeNo,PAN,EmpStatus,EmpResStatus,FatherName,Designation,FirstName,MiddleName,LastName," & _
                        "Address1,Address2,Address3,City,District,State,PINCode,STDCode,PhoneNo,CellNo,EMail,DOB,Sex,JoinDate," & _
                        "LeavingDate,[Group],EReturnUserId,Password,Remark,Department,Class," & _
                        "ResidentialAddress1,ResidentialAddress2,ResidentialAddress3,ResidentialAddress4,ResidentialCity,ResidentialDistrict,ResidentialState,ResidentialPin," & _
                        "EmpID,NameOnCheck,Branch,ShiftApplicable,PayScaleRange,EmployementType,AttendancePassword,WorkingAT,RetirementAge,EntryDate) " & _
                        "Values (" & intDeductorId.ToString & "," & intEmpId.ToString & "," & intAssesseeNo.ToString & ",'','Individual','Resident', " & _
                        "@c3,@c13,@c2,@c3,@c4, " & _
                        "@c6,@c7,@c8,@c9," & _
                        "@c9,@c10,@c11, " & _
                        "'','',@c17,'',@c14,@c12,@c15," & _
                        "@c16, '','','','','','','','' , " & _
                        "'','','','','','',@c1,@c5,'',0,'','',@c18,'','','" & Date.Now.ToString & "')"

                Dim SQLIns As New SqlCommand(StrSql, cnTpForms)
                SQLIns.Parameters.AddWithValue("@AssesseeNo", intAssesseeNo)
                SQLIns.Parameters.AddWithValue("@DeductorId", intDeductorId)
                ' If(..., "") binds an empty string instead of Nothing when a cell's text is
                ' missing, so every placeholder gets a value.
                For intCol As Integer = 1 To 18
                    SQLIns.Parameters.AddWithValue("@c" & intCol, If(sprEmployeeInfo_Sheet1.Cells(lngRowId, intCol).Text, ""))
                Next
                SQLIns.ExecuteNonQuery()

                lngEmpCount = lngEmpCount + 1
            End If
        Next
L1:

        Me.Cursor = Cursors.Default

        Exit Sub

L2:

        Errors.LogError(Err.Description, "frmImportMasterData - butImportSelectedRecord", True)
        Errors.ReportErrors()
        Resume L1
    End Sub

    ''' <summary>
    ''' Returns one more than the largest EmployeeId, or 1 when the table is empty and Max returns
    ''' NULL. On an exception it logs, and the return value keeps the Integer default of 0.
    ''' </summary>
    Public Function GenerateEmpId() As Integer
        Try
            StrSql = "Select Max(EmployeeId) From [EmployeeInfo]"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            If IsDBNull(sqlCmdTPForms.ExecuteScalar) = True Then
                GenerateEmpId = 1
            Else
                GenerateEmpId = sqlCmdTPForms.ExecuteScalar + 1
            End If
        Catch Ex As Exception
            Errors.LogError(Ex.Message, "GenerateEmpId", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try
    End Function

    ''' <summary>
    ''' Works like GenerateEmpId but uses a local command and skips null AssesseeNo values. An empty
    ''' table gives 1, and an exception gives 0 after logging.
    ''' </summary>
    Public Function GenerateAssesseeNo() As Integer

        Try
            Dim sqlCmd As New SqlCommand
            Dim strSql As String

            strSql = "Select Max(AssesseeNo) From [AssesseeLinkTable] Where AssesseeNo Is Not Null"
            sqlCmd = New SqlCommand(strSql, cnTpForms)
            If IsDBNull(sqlCmd.ExecuteScalar) = True Then
                GenerateAssesseeNo = 1
            Else
                GenerateAssesseeNo = sqlCmd.ExecuteScalar + 1
            End If

            strSql = Nothing
            sqlCmd = Nothing

        Catch ex As Exception
            Errors.LogError(ex.Message, "GenerateAssesseeNo", True)
        End Try

        Return GenerateAssesseeNo

    End Function

    ''' <summary>
    ''' Sets or clears the column 0 tick box on every filled row, to match chkSelectAll.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        Dim lngRowId As Integer
        For lngRowId = 0 To sprEmployeeInfo_Sheet1.NonEmptyRowCount - 1
            If chkSelectAll.Checked = True Then
                sprEmployeeInfo_Sheet1.Cells(lngRowId, 0).Value = True
            Else
                sprEmployeeInfo_Sheet1.Cells(lngRowId, 0).Value = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' With the colour theme on, the form and its buttons borrow background images from buttons on
    ''' frmAttaindenceRegForm.
    ''' </summary>
    Private Sub frmImportMasterData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If blnApplyColorTheme = True Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            butImportSelectedRecord.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnImport.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If

    End Sub

    ''' <summary>
    ''' Ctrl+F and a press of N, with or without modifiers, both go to SearchInSpreadSheet on the
    ''' grid; errors inside are ignored.
    ''' </summary>
    Private Sub sprEmployeeInfo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles sprEmployeeInfo.KeyDown
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then SearchInSpreadSheet(sprEmployeeInfo, Keys.F)
        End If
        If e.KeyCode = Keys.N Then SearchInSpreadSheet(sprEmployeeInfo, Keys.N)
    End Sub

End Class
