' Edits, stores, reports and deletes one establishment's Form 5A registration details: a block of
' basic text fields plus four grids (owners, lessees, occupier/manager, persons), all keyed by
' intDeductorId and intDeductorAssesseeNo. On load, the form prefills some fields from
' frmOrganisationIndex. LoadForm5ADetails then reads each table into the controls and clears the
' five dirty flags. Edit handlers set the flag for their own section, and SaveForm5ADetails
' rewrites only the flagged sections as delete-then-insert statements batched into one
' parameterized command. Preview and Print copy the control values into crFormPFRegistration
' through PopulateForm5A, and Delete removes all five tables' rows for the key and blanks the
' grids.
Option Strict Off
Option Explicit On

Public Class frmPFRegistrationForm
    ''' <summary>
    ''' Dirty flags, one per section: basic text fields, lessee grid, manager grid, owner grid and
    ''' person grid. The EditChange and TextChanged handlers set them, SaveForm5ADetails reads them
    ''' to decide which tables to rewrite, and both Save (on success) and Load clear them.
    ''' </summary>
    Dim blnFormChanged, blnLesseeChanged, blnManagerchanged, blnOwnerParticular, blnPersonParticular As Boolean

    Public Sub New()
        MyBase.New()
        'This call is required by Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Function AddSqlParameter(sqlCmd As SqlClient.SqlCommand, strValue As String) As String
        Dim strName As String = "@p" & sqlCmd.Parameters.Count.ToString
        sqlCmd.Parameters.AddWithValue(strName, strValue)
        Return strName
    End Function

    ''' <summary>
    ''' Builds one SQL batch from the sections whose dirty flag is set and runs it. Each section
    ''' first deletes the existing rows for the current deductor and assessee, then inserts the
    ''' current control or grid values. Sections that are not flagged are left untouched in the
    ''' database.
    ''' </summary>
    Private Sub SaveForm5ADetails()
        Try
            Dim intCounter As Integer
            Me.Cursor = Cursors.WaitCursor
            StrSql = ""
            ' A fresh command per save restarts AddSqlParameter numbering at @p0, so parameter
            ' names from an earlier save cannot collide with this one.
            sqlCmdTPForms = New SqlClient.SqlCommand()
            If blnFormChanged = True Then
                ' Basic details are stored as a single row per key; deleting before inserting
                ' turns the insert into a replace. The key values are integers formatted into the
                ' text, while every user-typed value goes through a parameter.
                StrSql = "Delete From [Form 5A Basic Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                StrSql = StrSql & vbCrLf & "Insert Into [Form 5A Basic Details] (DeductorId,DeductorAssesseeNo,EstablishmentName,EstabllishmentCode,PostalAddr1,PostalAddr2,IndustryType,FirstCommencementDate,OwnerRun,EmployerDesignation,VerificationDate)" & _
                         "Values (" & intDeductorId.ToString & "," & intDeductorAssesseeNo.ToString & "," & AddSqlParameter(sqlCmdTPForms, txtEstablishmentName.Text) & "," & AddSqlParameter(sqlCmdTPForms, txtCodeNo.Text) & "," & AddSqlParameter(sqlCmdTPForms, txtPostalAddr1.Text) & "," & AddSqlParameter(sqlCmdTPForms, txtPostalAdrr2.Text) & "," & AddSqlParameter(sqlCmdTPForms, txtIndustryType.Text) & "," & AddSqlParameter(sqlCmdTPForms, txtcommencementDate.Text) & "," & AddSqlParameter(sqlCmdTPForms, txtWonerRun.Text) & "," & AddSqlParameter(sqlCmdTPForms, txtEmployerDesignation.Text) & "," & AddSqlParameter(sqlCmdTPForms, mskVerificationDate.Text) & ")"
            End If
            If blnOwnerParticular = True Then
                ' The empty check only decides whether a line break is needed before the
                ' statement; an earlier section may or may not already have started the batch.
                If StrSql = "" Then
                    StrSql = "Delete From [Form 5A Owner Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Form 5A Owner Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                End If
                ' Loops from row 0 up to NonEmptyRowCount - 1. With NonEmptyRowCount = 0 the loop
                ' body never runs, so a flagged but empty grid only deletes.
                For intCounter = 0 To sprOwnerParticulars_Sheet1.NonEmptyRowCount - 1
                    StrSql = StrSql & vbCrLf & "Insert Into [Form 5A Owner Details] (DeductorId,DeductorAssesseeNo,OwnerName,OwnerAge,OwnerStatus,OwnerFatherName,OwnerResidentialAddr,OwnerPositionDate)" & _
                    "Values (" & intDeductorId.ToString & "," & intDeductorAssesseeNo.ToString & "," & AddSqlParameter(sqlCmdTPForms, sprOwnerParticulars_Sheet1.Cells(intCounter, 0).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprOwnerParticulars_Sheet1.Cells(intCounter, 1).Text.ToString) & "," & AddSqlParameter(sqlCmdTPForms, sprOwnerParticulars_Sheet1.Cells(intCounter, 2).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprOwnerParticulars_Sheet1.Cells(intCounter, 3).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprOwnerParticulars_Sheet1.Cells(intCounter, 4).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprOwnerParticulars_Sheet1.Cells(intCounter, 5).Text) & ")"
                Next intCounter
            End If
            If blnLesseeChanged = True Then
                If StrSql = "" Then
                    StrSql = "Delete From [Form 5A Lesseess Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Form 5A Lesseess Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                End If
                For intCounter = 0 To sprLesseeDetails_Sheet1.NonEmptyRowCount - 1
                    StrSql = StrSql & vbCrLf & "Insert Into [Form 5A Lesseess Details] (DeductorId,DeductorAssesseeNo,Name,LesseessAge,LesseessFatherName,LesseessResidentialAddr,LesseessPositionDate)" & _
                   " Values (" & intDeductorId.ToString & "," & intDeductorAssesseeNo.ToString & "," & AddSqlParameter(sqlCmdTPForms, sprLesseeDetails_Sheet1.Cells(intCounter, 0).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprLesseeDetails_Sheet1.Cells(intCounter, 1).Text.ToString) & "," & AddSqlParameter(sqlCmdTPForms, sprLesseeDetails_Sheet1.Cells(intCounter, 2).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprLesseeDetails_Sheet1.Cells(intCounter, 3).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprLesseeDetails_Sheet1.Cells(intCounter, 4).Text) & ")"
                Next intCounter
            End If
            ' Only the two rows whose column-0 status text matches are deleted and reinserted.
            ' Column 0 is locked at load and protected from the Delete key, so these status labels
            ' act as the row keys.
            If blnManagerchanged = True Then
                If StrSql = "" Then
                    ' The statuses come from column 0 of rows 0 and 1, and become two parameters
                    ' inside the IN list.
                    StrSql = "Delete  From [Form 5A Manager Occupier Details] Where DeductorID=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Status In (" & AddSqlParameter(sqlCmdTPForms, sprManagerDetails_Sheet1.Cells(0, 0).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprManagerDetails_Sheet1.Cells(1, 0).Text) & ")"
                Else
                    StrSql = StrSql & vbCrLf & "Delete  From [Form 5A Manager Occupier Details] Where DeductorID=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Status In (" & AddSqlParameter(sqlCmdTPForms, sprManagerDetails_Sheet1.Cells(0, 0).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprManagerDetails_Sheet1.Cells(1, 0).Text) & ")"
                End If
                For intCounter = 0 To sprManagerDetails_Sheet1.NonEmptyRowCount - 1
                    ' Column 0 (status) is stored last, in Status, while columns 1 to 5 fill the
                    ' occupier fields. Age passes through Val, so "45 yrs" is stored as "45" and
                    ' blank or non-numeric text is stored as "0".
                    StrSql = StrSql & vbCrLf & "Insert Into [Form 5A Manager Occupier Details] (DeductorID,DeductorAssesseeNo,OccupierName,OccupierAge,OccupierFatherName,OccupierResAddr,OccupierPositionDate,Status) values (" & intDeductorId.ToString & "," & intDeductorAssesseeNo.ToString & "," & AddSqlParameter(sqlCmdTPForms, sprManagerDetails_Sheet1.Cells(intCounter, 1).Text) & "," & AddSqlParameter(sqlCmdTPForms, Val(sprManagerDetails_Sheet1.Cells(intCounter, 2).Text).ToString) & "," & AddSqlParameter(sqlCmdTPForms, sprManagerDetails_Sheet1.Cells(intCounter, 3).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprManagerDetails_Sheet1.Cells(intCounter, 4).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprManagerDetails_Sheet1.Cells(intCounter, 5).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprManagerDetails_Sheet1.Cells(intCounter, 0).Text) & ")"
                Next intCounter
            End If
            ' The Person Details table's key column is spelled DeductorAsseesseeNo here and in the
            ' load and delete queries; these spellings must match the table.
            If blnPersonParticular = True Then
                If StrSql = "" Then
                    StrSql = "Delete From [Form 5A Person Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAsseesseeNo=" & intDeductorAssesseeNo.ToString & ""
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Form 5A Person Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAsseesseeNo=" & intDeductorAssesseeNo.ToString & ""
                End If
                For intCounter = 0 To sprPersonParticulars_Sheet1.NonEmptyRowCount - 1
                    StrSql = StrSql & vbCrLf & "Insert Into [Form 5A Person Details] (DeductorId,DeductorAsseesseeNo,PersonName,PersonAge,PersonFatherName,PersonResAdd,PersonPositionDate) " & _
                            " Values (" & intDeductorId.ToString & "," & intDeductorAssesseeNo.ToString & "," & AddSqlParameter(sqlCmdTPForms, sprPersonParticulars_Sheet1.Cells(intCounter, 0).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprPersonParticulars_Sheet1.Cells(intCounter, 1).Text.ToString) & "," & AddSqlParameter(sqlCmdTPForms, sprPersonParticulars_Sheet1.Cells(intCounter, 2).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprPersonParticulars_Sheet1.Cells(intCounter, 3).Text) & "," & AddSqlParameter(sqlCmdTPForms, sprPersonParticulars_Sheet1.Cells(intCounter, 4).Text) & ")"
                Next intCounter
            End If
            ' StrSql stays empty when no flag is set, in which case nothing is sent to the server.
            If StrSql <> "" Then
                sqlCmdTPForms.CommandText = StrSql
                sqlCmdTPForms.Connection = cnTpForms
                ' A timeout of 0 lets the batch run without a time limit.
                sqlCmdTPForms.CommandTimeout = 0
                ' The deletes and inserts run in one transaction, so a failed insert leaves the
                ' rows saved earlier in place.
                Dim trnSave As SqlClient.SqlTransaction = cnTpForms.BeginTransaction
                ' BeginTransaction requires cnTpForms to be open already, and the command must be
                ' enlisted in that transaction or ExecuteNonQuery raises an error.
                sqlCmdTPForms.Transaction = trnSave
                Try
                    sqlCmdTPForms.ExecuteNonQuery()
                    trnSave.Commit()
                Catch
                    trnSave.Rollback()
                    ' Rethrowing sends the failure to the outer Catch. That skips the flag resets
                    ' below, so the same sections are written again on the next save.
                    Throw
                End Try
            End If
            blnFormChanged = False
            blnLesseeChanged = False
            blnManagerchanged = False
            blnPersonParticular = False
            blnOwnerParticular = False
        Catch ex As Exception
            ' Errors are logged rather than raised, so callers such as btnClose_Click carry on
            ' after a failed save.
            LogError(ex.Message, "SaveForm5ADetails", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closes the shared reader if an earlier load left it open.
            If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Fills the basic fields and the four grids from the database for the current key. Each grid
    ''' is cleared first, so stale rows from a previous key do not remain. The Finally block clears
    ''' every dirty flag, because assigning control text here raises TextChanged, which would
    ''' otherwise mark the whole form as edited.
    ''' </summary>
    Private Sub LoadForm5ADetails()
        Try
            Dim intCounter As Integer
            ' Defaults the verification date to today. A stored VerificationDate overwrites it
            ' below when a basic details row exists.
            mskVerificationDate.Text = Format(Today, "dd/MM/yyyy")
            StrSql = "Select * From [Form 5A Basic Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Only one basic row is expected per key; if several came back, the loop would leave
            ' the last one's values in the boxes.
            If sqlReaderTPForms.HasRows = True Then
                Do While sqlReaderTPForms.Read
                    ' IIf evaluates both branches, but reading the column twice is harmless;
                    ' DBNull maps to an empty string.
                    txtEstablishmentName.Text = IIf(IsDBNull(sqlReaderTPForms("EstablishmentName")) = True, "", sqlReaderTPForms("EstablishmentName"))
                    txtCodeNo.Text = IIf(IsDBNull(sqlReaderTPForms("EstabllishmentCode")) = True, "", sqlReaderTPForms("EstabllishmentCode"))
                    txtPostalAddr1.Text = IIf(IsDBNull(sqlReaderTPForms("PostalAddr1")) = True, "", sqlReaderTPForms("PostalAddr1"))
                    txtPostalAdrr2.Text = IIf(IsDBNull(sqlReaderTPForms("PostalAddr2")) = True, "", sqlReaderTPForms("PostalAddr2"))
                    txtIndustryType.Text = IIf(IsDBNull(sqlReaderTPForms("IndustryType")) = True, "", sqlReaderTPForms("IndustryType"))
                    txtcommencementDate.Text = IIf(IsDBNull(sqlReaderTPForms("FirstCommencementDate")) = True, "", sqlReaderTPForms("FirstCommencementDate"))
                    txtWonerRun.Text = IIf(IsDBNull(sqlReaderTPForms("OwnerRun")) = True, "", sqlReaderTPForms("OwnerRun"))
                    txtEmployerDesignation.Text = IIf(IsDBNull(sqlReaderTPForms("EmployerDesignation")) = True, "", sqlReaderTPForms("EmployerDesignation"))
                    mskVerificationDate.Text = IIf(IsDBNull(sqlReaderTPForms("VerificationDate")) = True, "", sqlReaderTPForms("VerificationDate"))
                Loop
            End If
            sqlReaderTPForms.Close()
            'Lessee Details
            sprLesseeDetails_Sheet1.ClearRange(0, 0, sprLesseeDetails_Sheet1.NonEmptyRowCount, sprLesseeDetails_Sheet1.NonEmptyColumnCount, True)
            StrSql = "Select * From [Form 5A Lesseess Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                intCounter = 0
                Do While sqlReaderTPForms.Read
                    sprLesseeDetails_Sheet1.Cells(intCounter, 0).Text = IIf(IsDBNull(sqlReaderTPForms("Name")) = True, "", sqlReaderTPForms("Name"))
                    ' If(...) short-circuits, so Val runs only on non-null ages. The numeric
                    ' result is shown as text, such as 30 for a stored "30".
                    sprLesseeDetails_Sheet1.Cells(intCounter, 1).Text = If(IsDBNull(sqlReaderTPForms("LesseessAge")) = True, "", Val(sqlReaderTPForms("LesseessAge")))
                    sprLesseeDetails_Sheet1.Cells(intCounter, 2).Text = IIf(IsDBNull(sqlReaderTPForms("LesseessFatherName")) = True, "", sqlReaderTPForms("LesseessFatherName"))
                    sprLesseeDetails_Sheet1.Cells(intCounter, 3).Text = IIf(IsDBNull(sqlReaderTPForms("LesseessResidentialAddr")) = True, "", sqlReaderTPForms("LesseessResidentialAddr"))
                    sprLesseeDetails_Sheet1.Cells(intCounter, 4).Text = IIf(IsDBNull(sqlReaderTPForms("LesseessPositionDate")) = True, "", sqlReaderTPForms("LesseessPositionDate"))
                    intCounter = intCounter + 1
                    ' Keeps a spare blank row below the loaded data. With RowCount 5, after the
                    ' fourth record intCounter is 4, which is >= 4, so a row is inserted at index
                    ' 4 and RowCount becomes 6.
                    If intCounter >= sprLesseeDetails_Sheet1.RowCount - 1 Then sprLesseeDetails_Sheet1.AddRows(intCounter, 1)
                Loop
            End If
            sqlReaderTPForms.Close()
            'Manager Details
            For intCounter = 0 To 1
                ' Clearing starts at column 1, so the status label in column 0 survives and can be
                ' used as the query parameter below.
                sprManagerDetails_Sheet1.ClearRange(intCounter, 1, 1, sprManagerDetails_Sheet1.NonEmptyColumnCount, True)
                StrSql = "Select * From [Form 5A Manager Occupier Details] Where DeductorID=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Status=@Status"
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                ' The status parameter here is named @Status, unlike the numbered names
                ' AddSqlParameter produces, because this command is built and used alone.
                sqlCmdTPForms.Parameters.AddWithValue("@Status", sprManagerDetails_Sheet1.Cells(intCounter, 0).Text)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.HasRows = True Then
                    Do While sqlReaderTPForms.Read
                        sprManagerDetails_Sheet1.Cells(intCounter, 1).Text = IIf(IsDBNull(sqlReaderTPForms("OccupierName")) = True, "", sqlReaderTPForms("OccupierName"))
                        sprManagerDetails_Sheet1.Cells(intCounter, 2).Text = If(IsDBNull(sqlReaderTPForms("OccupierAge")) = True, "", Val(sqlReaderTPForms("OccupierAge")))
                        sprManagerDetails_Sheet1.Cells(intCounter, 3).Text = IIf(IsDBNull(sqlReaderTPForms("OccupierFatherName")) = True, "", sqlReaderTPForms("OccupierFatherName"))
                        sprManagerDetails_Sheet1.Cells(intCounter, 4).Text = IIf(IsDBNull(sqlReaderTPForms("OccupierResAddr")) = True, "", sqlReaderTPForms("OccupierResAddr"))
                        sprManagerDetails_Sheet1.Cells(intCounter, 5).Text = IIf(IsDBNull(sqlReaderTPForms("OccupierPositionDate")) = True, "", sqlReaderTPForms("OccupierPositionDate"))
                    Loop
                End If
                sqlReaderTPForms.Close()
            Next intCounter
            'Owner Details
            sprOwnerParticulars_Sheet1.ClearRange(0, 0, sprLesseeDetails_Sheet1.NonEmptyRowCount, sprOwnerParticulars_Sheet1.NonEmptyColumnCount, True)
            ' Owner rows map to columns 0 to 5, the same order SaveForm5ADetails reads them back
            ' in.
            StrSql = "Select * From [Form 5A Owner Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                intCounter = 0
                Do While sqlReaderTPForms.Read
                    sprOwnerParticulars_Sheet1.Cells(intCounter, 0).Text = IIf(IsDBNull(sqlReaderTPForms("OwnerName")) = True, "", sqlReaderTPForms("OwnerName"))
                    sprOwnerParticulars_Sheet1.Cells(intCounter, 1).Text = If(IsDBNull(sqlReaderTPForms("OwnerAge")) = True, "", Val(sqlReaderTPForms("OwnerAge")))
                    sprOwnerParticulars_Sheet1.Cells(intCounter, 2).Text = IIf(IsDBNull(sqlReaderTPForms("OwnerStatus")) = True, "", sqlReaderTPForms("OwnerStatus"))
                    sprOwnerParticulars_Sheet1.Cells(intCounter, 3).Text = IIf(IsDBNull(sqlReaderTPForms("OwnerFatherName")) = True, "", sqlReaderTPForms("OwnerFatherName"))
                    sprOwnerParticulars_Sheet1.Cells(intCounter, 4).Text = IIf(IsDBNull(sqlReaderTPForms("OwnerResidentialAddr")) = True, "", sqlReaderTPForms("OwnerResidentialAddr"))
                    sprOwnerParticulars_Sheet1.Cells(intCounter, 5).Text = IIf(IsDBNull(sqlReaderTPForms("OwnerPositionDate")) = True, "", sqlReaderTPForms("OwnerPositionDate"))
                    intCounter = intCounter + 1
                    If intCounter >= sprOwnerParticulars_Sheet1.RowCount - 1 Then sprOwnerParticulars_Sheet1.AddRows(intCounter, 1)
                Loop
            End If
            sqlReaderTPForms.Close()
            'Person Details
            sprPersonParticulars_Sheet1.ClearRange(0, 0, sprPersonParticulars_Sheet1.NonEmptyRowCount, sprPersonParticulars_Sheet1.NonEmptyColumnCount, True)
            ' Person rows fill columns 0 to 4, matching the insert order in SaveForm5ADetails.
            StrSql = "Select * From [Form 5A Person Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAsseesseeNo=" & intDeductorAssesseeNo.ToString & ""
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                intCounter = 0
                Do While sqlReaderTPForms.Read
                    sprPersonParticulars_Sheet1.Cells(intCounter, 0).Text = IIf(IsDBNull(sqlReaderTPForms("PersonName")) = True, "", sqlReaderTPForms("PersonName"))
                    sprPersonParticulars_Sheet1.Cells(intCounter, 1).Text = If(IsDBNull(sqlReaderTPForms("PersonAge")) = True, "", Val(sqlReaderTPForms("PersonAge")))
                    sprPersonParticulars_Sheet1.Cells(intCounter, 2).Text = IIf(IsDBNull(sqlReaderTPForms("PersonFatherName")) = True, "", sqlReaderTPForms("PersonFatherName"))
                    sprPersonParticulars_Sheet1.Cells(intCounter, 3).Text = IIf(IsDBNull(sqlReaderTPForms("PersonResAdd")) = True, "", sqlReaderTPForms("PersonResAdd"))
                    sprPersonParticulars_Sheet1.Cells(intCounter, 4).Text = IIf(IsDBNull(sqlReaderTPForms("PersonPositionDate")) = True, "", sqlReaderTPForms("PersonPositionDate"))
                    intCounter = intCounter + 1
                    If intCounter >= sprPersonParticulars_Sheet1.RowCount - 1 Then sprPersonParticulars_Sheet1.AddRows(intCounter, 1)
                Loop
            End If


        Catch ex As Exception
            LogError(ex.Message, "LoadForm5ADetails", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            ' These resets run after success and after a logged error alike, so the values just
            ' loaded, or any values prefilled by the Load handler, count as unsaved only after a
            ' later edit.
            blnFormChanged = False
            blnLesseeChanged = False
            blnManagerchanged = False
            blnPersonParticular = False
            blnOwnerParticular = False
        End Try
    End Sub

    ''' <summary>
    ''' Applies the colour theme, locks the manager status column, prefills basic fields from
    ''' frmOrganisationIndex, and then loads stored details. LoadForm5ADetails runs last, so stored
    ''' values replace the prefilled ones wherever a basic details row exists.
    ''' </summary>
    Private Sub frmPFRegistrationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If blnApplyColorTheme = True Then
            ' Theme images are borrowed from controls on frmAttaindenceRegForm rather than loaded
            ' here.
            Panel2.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' Locking column 0 keeps the status labels fixed; save, load and delete all key the
        ' manager rows on that text.
        sprManagerDetails_Sheet1.Columns(0).Locked = True

        ' Comparing a String with Nothing treats Nothing as an empty string, so this tests for
        ' non-empty text.
        If frmOrganisationIndex.mskDOB.Text <> Nothing Then
            txtcommencementDate.Text = frmOrganisationIndex.mskDOB.Text
        End If
        If frmOrganisationIndex.txtAddress1.Text <> Nothing Then
            txtPostalAddr1.Text = frmOrganisationIndex.txtAddress1.Text
            ' The second address line is appended with a comma only when the first is present: "A"
            ' and "B" become "A,B".
            If frmOrganisationIndex.txtAddress2.Text <> Nothing Then txtPostalAddr1.Text = txtPostalAddr1.Text & "," & frmOrganisationIndex.txtAddress2.Text
        End If
        If frmOrganisationIndex.cboCity.Text <> Nothing Then
            txtPostalAdrr2.Text = frmOrganisationIndex.cboCity.Text
            ' City and state are joined the same way: "C" and "S" give "C,S".
            If frmOrganisationIndex.cboState.Text <> Nothing Then txtPostalAdrr2.Text = txtPostalAdrr2.Text & "," & frmOrganisationIndex.cboState.Text
        End If
        ' The three name parts are always joined with single spaces, so a blank middle name leaves
        ' two spaces between the first and last names.
        txtEstablishmentName.Text = frmOrganisationIndex.txtFirstName.Text & " " & frmOrganisationIndex.txtMiddleName.Text & " " & frmOrganisationIndex.txtLastName.Text
        LoadForm5ADetails()
    End Sub

    ''' <summary>
    ''' Copies the current control and grid values into named text objects on crFormPFRegistration
    ''' through SetCrText. The caller must have created or assigned crFormPFRegistration first. The
    ''' establishment name, industry type and employer designation are upper-cased for the report.
    ''' </summary>
    Private Sub PopulateForm5A()
        Try
            Dim intCounter As Integer
            SetCrText(crFormPFRegistration, "txtEsttName", UCase(txtEstablishmentName.Text))
            SetCrText(crFormPFRegistration, "txtCodeNo", txtCodeNo.Text)
            SetCrText(crFormPFRegistration, "txtPostalAddr1", txtPostalAddr1.Text)
            SetCrText(crFormPFRegistration, "txtPostalAddr2", txtPostalAdrr2.Text)
            SetCrText(crFormPFRegistration, "txtIndustryType", UCase(txtIndustryType.Text))
            SetCrText(crFormPFRegistration, "txtFirstCommencementDate", txtcommencementDate.Text)
            ' "  /  /" is what the masked box shows when no date digits are entered, so a blank
            ' closure date is not sent to the report.
            If mskClosureDate.Text <> "  /  /" Then
                SetCrText(crFormPFRegistration, "txtClosureDate", mskClosureDate.Text)
            End If
            SetCrText(crFormPFRegistration, "txtownerRun", txtWonerRun.Text)
            ' Owner report fields are filled from grid rows 0 to 3, and only when the grid has at
            ' most five non-empty rows; otherwise no owner fields are set here.
            If sprOwnerParticulars_Sheet1.NonEmptyRowCount <= 5 Then
                intCounter = 0
                SetCrText(crFormPFRegistration, "txtOwnername1", sprOwnerParticulars_Sheet1.Cells(intCounter, 0).Text)
                SetCrText(crFormPFRegistration, "txtOwnerAge1", sprOwnerParticulars_Sheet1.Cells(intCounter, 1).Text)
                SetCrText(crFormPFRegistration, "txtOwnerStatus1", sprOwnerParticulars_Sheet1.Cells(intCounter, 2).Text)
                SetCrText(crFormPFRegistration, "txtOwnerFatherName1", sprOwnerParticulars_Sheet1.Cells(intCounter, 3).Text)
                SetCrText(crFormPFRegistration, "txtOwnerResAddr1", sprOwnerParticulars_Sheet1.Cells(intCounter, 4).Text)
                SetCrText(crFormPFRegistration, "txtOwnerPositionDate1", sprOwnerParticulars_Sheet1.Cells(intCounter, 5).Text)
                intCounter = 1
                SetCrText(crFormPFRegistration, "txtOwnername2", sprOwnerParticulars_Sheet1.Cells(intCounter, 0).Text)
                SetCrText(crFormPFRegistration, "txtOwnerAge2", sprOwnerParticulars_Sheet1.Cells(intCounter, 1).Text)
                SetCrText(crFormPFRegistration, "txtOwnerStatus2", sprOwnerParticulars_Sheet1.Cells(intCounter, 2).Text)
                SetCrText(crFormPFRegistration, "txtOwnerFatherName2", sprOwnerParticulars_Sheet1.Cells(intCounter, 3).Text)
                SetCrText(crFormPFRegistration, "txtOwnerResAddr2", sprOwnerParticulars_Sheet1.Cells(intCounter, 4).Text)
                SetCrText(crFormPFRegistration, "txtOwnerPositionDate2", sprOwnerParticulars_Sheet1.Cells(intCounter, 5).Text)
                intCounter = 2
                SetCrText(crFormPFRegistration, "txtOwnername3", sprOwnerParticulars_Sheet1.Cells(intCounter, 0).Text)
                SetCrText(crFormPFRegistration, "txtOwnerAge3", sprOwnerParticulars_Sheet1.Cells(intCounter, 1).Text)
                SetCrText(crFormPFRegistration, "txtOwnerStatus3", sprOwnerParticulars_Sheet1.Cells(intCounter, 2).Text)
                SetCrText(crFormPFRegistration, "txtOwnerFatherName3", sprOwnerParticulars_Sheet1.Cells(intCounter, 3).Text)
                SetCrText(crFormPFRegistration, "txtOwnerResAddr3", sprOwnerParticulars_Sheet1.Cells(intCounter, 4).Text)
                SetCrText(crFormPFRegistration, "txtOwnerPositionDate3", sprOwnerParticulars_Sheet1.Cells(intCounter, 5).Text)
                intCounter = 3
                SetCrText(crFormPFRegistration, "txtOwnername4", sprOwnerParticulars_Sheet1.Cells(intCounter, 0).Text)
                SetCrText(crFormPFRegistration, "txtOwnerAge4", sprOwnerParticulars_Sheet1.Cells(intCounter, 1).Text)
                SetCrText(crFormPFRegistration, "txtOwnerStatus4", sprOwnerParticulars_Sheet1.Cells(intCounter, 2).Text)
                SetCrText(crFormPFRegistration, "txtOwnerFatherName4", sprOwnerParticulars_Sheet1.Cells(intCounter, 3).Text)
                SetCrText(crFormPFRegistration, "txtOwnerResAddr4", sprOwnerParticulars_Sheet1.Cells(intCounter, 4).Text)
                SetCrText(crFormPFRegistration, "txtOwnerPositionDate4", sprOwnerParticulars_Sheet1.Cells(intCounter, 5).Text)
            End If
            ' Lessee fields are set from rows 0 to 2 only when there are at most three non-empty
            ' lessee rows.
            If sprLesseeDetails_Sheet1.NonEmptyRowCount <= 3 Then
                intCounter = 0
                SetCrText(crFormPFRegistration, "txtLessesseeName1", sprLesseeDetails_Sheet1.Cells(intCounter, 0).Text)
                SetCrText(crFormPFRegistration, "txtLessesseeAge1", sprLesseeDetails_Sheet1.Cells(intCounter, 1).Text)
                SetCrText(crFormPFRegistration, "txtLessesseeFatherName1", sprLesseeDetails_Sheet1.Cells(intCounter, 2).Text)
                SetCrText(crFormPFRegistration, "txtLessesseeResAddr1", sprLesseeDetails_Sheet1.Cells(intCounter, 3).Text)
                SetCrText(crFormPFRegistration, "txtLessesseePositiondate1", sprLesseeDetails_Sheet1.Cells(intCounter, 4).Text)
                intCounter = 1
                SetCrText(crFormPFRegistration, "txtLessesseeName2", sprLesseeDetails_Sheet1.Cells(intCounter, 0).Text)
                SetCrText(crFormPFRegistration, "txtLessesseeAge2", sprLesseeDetails_Sheet1.Cells(intCounter, 1).Text)
                SetCrText(crFormPFRegistration, "txtLessesseeFatherName2", sprLesseeDetails_Sheet1.Cells(intCounter, 2).Text)
                SetCrText(crFormPFRegistration, "txtLessesseeResAddr2", sprLesseeDetails_Sheet1.Cells(intCounter, 3).Text)
                SetCrText(crFormPFRegistration, "txtLessesseePositiondate2", sprLesseeDetails_Sheet1.Cells(intCounter, 4).Text)
                intCounter = 2
                SetCrText(crFormPFRegistration, "txtLessesseeName3", sprLesseeDetails_Sheet1.Cells(intCounter, 0).Text)
                SetCrText(crFormPFRegistration, "txtLessesseeAge3", sprLesseeDetails_Sheet1.Cells(intCounter, 1).Text)
                SetCrText(crFormPFRegistration, "txtLessesseeFatherName3", sprLesseeDetails_Sheet1.Cells(intCounter, 2).Text)
                SetCrText(crFormPFRegistration, "txtLessesseeResAddr3", sprLesseeDetails_Sheet1.Cells(intCounter, 3).Text)
                SetCrText(crFormPFRegistration, "txtLessesseePositiondate3", sprLesseeDetails_Sheet1.Cells(intCounter, 4).Text)
            End If
            ' Grid row 0 feeds the occupier fields and row 1 the manager fields, with columns 1 to
            ' 5 in the same order the grid is saved.
            intCounter = 0
            SetCrText(crFormPFRegistration, "txtPccupierName", sprManagerDetails_Sheet1.Cells(intCounter, 1).Text)
            SetCrText(crFormPFRegistration, "txtOccupierAge", sprManagerDetails_Sheet1.Cells(intCounter, 2).Text)
            SetCrText(crFormPFRegistration, "txtOccupierFatherName", sprManagerDetails_Sheet1.Cells(intCounter, 3).Text)
            SetCrText(crFormPFRegistration, "txtOccupierResAddr", sprManagerDetails_Sheet1.Cells(intCounter, 4).Text)
            SetCrText(crFormPFRegistration, "txtoccupierpositionDate", sprManagerDetails_Sheet1.Cells(intCounter, 5).Text)
            intCounter = 1
            SetCrText(crFormPFRegistration, "txtManagerName", sprManagerDetails_Sheet1.Cells(intCounter, 1).Text)
            SetCrText(crFormPFRegistration, "txtManagerAge", sprManagerDetails_Sheet1.Cells(intCounter, 2).Text)
            SetCrText(crFormPFRegistration, "txtmanagerFatherName", sprManagerDetails_Sheet1.Cells(intCounter, 3).Text)
            SetCrText(crFormPFRegistration, "txtManagerResAddr", sprManagerDetails_Sheet1.Cells(intCounter, 4).Text)
            SetCrText(crFormPFRegistration, "txtmanagerPositionDate", sprManagerDetails_Sheet1.Cells(intCounter, 5).Text)
            ' Person fields follow the same rule as lessees: rows 0 to 2, and only when there are
            ' at most three non-empty rows.
            If sprPersonParticulars_Sheet1.NonEmptyRowCount <= 3 Then
                intCounter = 0
                SetCrText(crFormPFRegistration, "txtPersonName1", sprPersonParticulars_Sheet1.Cells(intCounter, 0).Text)
                SetCrText(crFormPFRegistration, "txtPersonAge1", sprPersonParticulars_Sheet1.Cells(intCounter, 1).Text)
                SetCrText(crFormPFRegistration, "txtPersonFatherName1", sprPersonParticulars_Sheet1.Cells(intCounter, 2).Text)
                SetCrText(crFormPFRegistration, "txtPersonFatherResAddr1", sprPersonParticulars_Sheet1.Cells(intCounter, 3).Text)
                SetCrText(crFormPFRegistration, "txtPersonPositionDate1", sprPersonParticulars_Sheet1.Cells(intCounter, 4).Text)
                intCounter = 1
                SetCrText(crFormPFRegistration, "txtPersonName2", sprPersonParticulars_Sheet1.Cells(intCounter, 0).Text)
                SetCrText(crFormPFRegistration, "txtPersonAge2", sprPersonParticulars_Sheet1.Cells(intCounter, 1).Text)
                SetCrText(crFormPFRegistration, "txtPersonFatherName2", sprPersonParticulars_Sheet1.Cells(intCounter, 2).Text)
                SetCrText(crFormPFRegistration, "txtPersonFatherResAddr2", sprPersonParticulars_Sheet1.Cells(intCounter, 3).Text)
                SetCrText(crFormPFRegistration, "txtPersonPositionDate2", sprPersonParticulars_Sheet1.Cells(intCounter, 4).Text)
                intCounter = 2
                SetCrText(crFormPFRegistration, "txtPersonName3", sprPersonParticulars_Sheet1.Cells(intCounter, 0).Text)
                SetCrText(crFormPFRegistration, "txtPersonAge3", sprPersonParticulars_Sheet1.Cells(intCounter, 1).Text)
                SetCrText(crFormPFRegistration, "txtPersonFatherName3", sprPersonParticulars_Sheet1.Cells(intCounter, 2).Text)
                SetCrText(crFormPFRegistration, "txtPersonFatherResAddr3", sprPersonParticulars_Sheet1.Cells(intCounter, 3).Text)
                SetCrText(crFormPFRegistration, "txtPersonPositionDate3", sprPersonParticulars_Sheet1.Cells(intCounter, 4).Text)
            End If
            SetCrText(crFormPFRegistration, "txtEmployerDesignation", UCase(txtEmployerDesignation.Text))
            ' A blank verification date is skipped, as with the closure date.
            If mskVerificationDate.Text <> "  /  /" Then
                SetCrText(crFormPFRegistration, "txtVerificationDate", mskVerificationDate.Text)
            End If

        Catch ex As Exception
            LogError(ex.Message, "PopulateForm5A", True)
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveForm5ADetails()
    End Sub

    ''' <summary>
    ''' Builds a new report instance, fills it, applies page margins from the registry and shows it
    ''' in a preview window.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' And evaluates both operands; the block applies only when the payroll module flag is
            ' off and the trial has expired. Exit Sub still runs the Finally, so the cursor is
            ' restored.
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trial Version of Payroll Module is expired.COntact Northwind Softworks Pvt.ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim newfrm As New frmRepPreview
            ' A new report object for each preview keeps values from an earlier preview from
            ' carrying over into fields that PopulateForm5A skips.
            crFormPFRegistration = Nothing
            crFormPFRegistration = New PFRegistrationForm
            PopulateForm5A()
            newfrm.Text = "PF Registration Form Preview - " & UCase(txtEstablishmentName.Text)

            Dim reportMargin As CrystalDecisions.Shared.PageMargins = crFormPFRegistration.PrintOptions.PageMargins
            ' The stored margin is taken as millimetres and converted to twips at about 56.7 per
            ' millimetre: a value of 10 gives 567. A missing or non-numeric value gives Val = 0
            ' and a zero margin.
            reportMargin.topMargin = CInt(Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "PF Reg Form Top Margin")) * 56.7)
            reportMargin.leftMargin = CInt(Val(RegistryAccess.GetKeyValue("Software\JalviDex\TaxPro EnterPrize", "PF Reg Form Left Margin")) * 56.7)
            crFormPFRegistration.PrintOptions.ApplyPageMargins(reportMargin)

            newfrm.crsReportViewer.ReportSource = crFormPFRegistration
            newfrm.Show()
            newfrm.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills the existing crFormPFRegistration and opens frmPrint, after setting bytePrintForm to
    ''' the PFRegistration_Form entry. Unlike Preview, no new report object is created here.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trial Version of Payroll Module is expired.COntact Northwind Softworks Pvt.ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim newfrm As New frmPrint
            bytePrintForm = Print_Forms.PFRegistration_Form
            PopulateForm5A()
            newfrm.Show()
            newfrm.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "btnPrint_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Asks whether to save before closing. Exit Sub inside the Try still runs the Finally, so
    ''' answering No closes the form without saving, while Yes saves first and then closes.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try
            If MsgBox("Save the PF Registration Form For : " & UCase(txtEstablishmentName.Text), MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ' SaveForm5ADetails logs its own errors, so the form closes even when the save fails.
            btnSave_Click(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "btnClose_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, deletes every Form 5A row for the current key from all five tables in
    ''' one batch and blanks the grids. The basic text boxes are left as they are.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            Dim intCounter As Integer
            If MsgBox("This will delete the PF Registration Form Details For : " & UCase(txtEstablishmentName.Text) & vbCrLf & "Do you want to continue ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            sqlCmdTPForms = New SqlClient.SqlCommand()
            StrSql = "Delete From [Form 5A Basic Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            StrSql = StrSql & vbCrLf & "Delete From [Form 5A Lesseess Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            sprLesseeDetails_Sheet1.ClearRange(0, 0, sprLesseeDetails_Sheet1.NonEmptyRowCount, sprLesseeDetails_Sheet1.NonEmptyColumnCount, True)
            StrSql = StrSql & vbCrLf & "Delete From [Form 5A Owner Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            sprOwnerParticulars_Sheet1.ClearRange(0, 0, sprOwnerParticulars_Sheet1.NonEmptyRowCount, sprOwnerParticulars_Sheet1.NonEmptyColumnCount, True)
            StrSql = StrSql & vbCrLf & "Delete From [Form 5A Person Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAsseesseeNo=" & intDeductorAssesseeNo.ToString & ""
            sprPersonParticulars_Sheet1.ClearRange(0, 0, sprPersonParticulars_Sheet1.NonEmptyRowCount, sprPersonParticulars_Sheet1.NonEmptyColumnCount, True)
            ' One delete per manager status row, each taking its status as a parameter from column
            ' 0. Column 0 is not cleared below, so the labels are still there for the next save.
            For intCounter = 0 To 1
                StrSql = StrSql & vbCrLf & "Delete From [Form 5A Manager Occupier Details] Where DeductorId=" & intDeductorId.ToString & " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Status=" & AddSqlParameter(sqlCmdTPForms, sprManagerDetails_Sheet1.Cells(intCounter, 0).Text)
            Next intCounter
            ' Clearing starts at column 1, leaving the status labels in place.
            sprManagerDetails_Sheet1.ClearRange(0, 1, sprManagerDetails_Sheet1.NonEmptyRowCount, sprManagerDetails_Sheet1.NonEmptyColumnCount, True)
            ' Resetting the date raises TextChanged, which sets blnFormChanged, so a later save
            ' writes a basic details row again from the uncleared text boxes.
            mskVerificationDate.Text = Format(Today, "dd/MM/yyyy")
            ' StrSql is never empty at this point; the check only mirrors the save path.
            If StrSql <> "" Then
                sqlCmdTPForms.CommandText = StrSql
                sqlCmdTPForms.Connection = cnTpForms
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches by the focused grid's name. The manager grid has no case, so its two fixed rows
    ''' cannot grow.
    ''' </summary>
    Private Sub mnuAddrow_Click(sender As Object, e As EventArgs) Handles mnuAddrow.Click
        Select Case ActiveControl.Name
            Case "sprLesseeDetails"
                AddRows(sprLesseeDetails_Sheet1)
            Case "sprOwnerParticulars"
                AddRows(sprOwnerParticulars_Sheet1)
            Case "sprPersonParticulars"
                AddRows(sprPersonParticulars_Sheet1)
        End Select
    End Sub

    ''' <summary>
    ''' Inserts the requested number of blank rows at the active row, pushing that row and the rows
    ''' below it down. Cancel or non-numeric input gives Val = 0 and adds nothing, and "2.7" rounds
    ''' through CInt to 3 rows.
    ''' </summary>
    Private Sub AddRows(sprSpread As FarPoint.Win.Spread.SheetView)
        Dim intRowIndex, intNoRows As Integer
        intRowIndex = sprSpread.ActiveRowIndex
        If intRowIndex <> -1 Then
            intNoRows = CInt(Val(InputBox("Enter the No. of row(s) to add.", "TaxPro EnterPrize", "1")))
            If intNoRows > 0 Then sprSpread.AddRows(intRowIndex, intNoRows)
        End If
    End Sub

    ''' <summary>
    ''' Clears the active row's cells from intFromColumn onward instead of removing the row. Passing
    ''' 1 for the manager grid keeps its status label.
    ''' </summary>
    Private Sub DeleteRows(sprSpread As FarPoint.Win.Spread.SheetView, intFromColumn As Integer)
        Dim intActiveRow As Integer
        intActiveRow = sprSpread.ActiveRowIndex
        If intActiveRow = -1 Then Exit Sub
        If MsgBox("Do you want to delete the selected row(s)?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        sprSpread.ClearRange(intActiveRow, intFromColumn, 1, sprSpread.NonEmptyColumnCount, True)
    End Sub

    ''' <summary>
    ''' On a forward advance, inserts one blank row at the active row index so entry can continue.
    ''' </summary>
    Private Sub sprOwnerParticulars_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprOwnerParticulars.Advance
        If e.AdvanceNext = True Then
            Dim intActiveRow As Integer
            intActiveRow = sprOwnerParticulars_Sheet1.ActiveRowIndex
            sprOwnerParticulars_Sheet1.AddRows(intActiveRow, 1)
        End If
    End Sub

    ''' <summary>
    ''' Any edit in the owner grid marks that section for rewriting on the next save.
    ''' </summary>
    Private Sub sprOwnerParticulars_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprOwnerParticulars.EditChange
        blnOwnerParticular = True
    End Sub

    ''' <summary>
    ''' The Delete key clears only the active cell, and only while it is selected; the row itself
    ''' stays.
    ''' </summary>
    Private Sub sprOwnerParticulars_KeyDown(sender As Object, e As KeyEventArgs) Handles sprOwnerParticulars.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim intActiveRow, intActiveColumn As Integer
            intActiveRow = sprOwnerParticulars_Sheet1.ActiveRowIndex
            intActiveColumn = sprOwnerParticulars_Sheet1.ActiveColumnIndex
            If sprOwnerParticulars_Sheet1.IsSelected(intActiveRow, intActiveColumn) = True Then sprOwnerParticulars_Sheet1.Cells(intActiveRow, intActiveColumn).ResetText()
        End If
    End Sub

    Private Sub mnudeleteRows_Click(sender As Object, e As EventArgs) Handles mnudeleteRows.Click
        Select Case ActiveControl.Name
            Case "sprOwnerParticulars"
                DeleteRows(sprOwnerParticulars_Sheet1, 0)
            Case "sprLesseeDetails"
                DeleteRows(sprLesseeDetails_Sheet1, 0)
            Case "sprPersonParticulars"
                DeleteRows(sprPersonParticulars_Sheet1, 0)
            Case "sprManagerDetails"
                DeleteRows(sprManagerDetails_Sheet1, 1)
        End Select
    End Sub

    Private Sub sprLesseeDetails_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprLesseeDetails.Advance
        If e.AdvanceNext = True Then
            Dim intActiveRow As Integer
            intActiveRow = sprLesseeDetails_Sheet1.ActiveRowIndex
            sprLesseeDetails_Sheet1.AddRows(intActiveRow, 1)
        End If
    End Sub

    Private Sub sprLesseeDetails_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprLesseeDetails.EditChange
        blnLesseeChanged = True
    End Sub

    Private Sub sprLesseeDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles sprLesseeDetails.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim intActiveRow, intActiveColumn As Integer
            intActiveRow = sprLesseeDetails_Sheet1.ActiveRowIndex
            intActiveColumn = sprLesseeDetails_Sheet1.ActiveColumnIndex
            If sprLesseeDetails_Sheet1.IsSelected(intActiveRow, intActiveColumn) = True Then sprLesseeDetails_Sheet1.Cells(intActiveRow, intActiveColumn).ResetText()
        End If
    End Sub

    Private Sub sprManagerDetails_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprManagerDetails.EditChange
        blnManagerchanged = True
    End Sub

    Private Sub sprManagerDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles sprManagerDetails.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim intActiveRow, intActiveColumn As Integer
            intActiveRow = sprManagerDetails_Sheet1.ActiveRowIndex
            intActiveColumn = sprManagerDetails_Sheet1.ActiveColumnIndex
            ' Column 0 holds the status label, so the Delete key is ignored there.
            If intActiveColumn = 0 Then Exit Sub
            If sprManagerDetails_Sheet1.IsSelected(intActiveRow, intActiveColumn) = True Then sprManagerDetails_Sheet1.Cells(intActiveRow, intActiveColumn).ResetText()
        End If
    End Sub

    Private Sub sprPersonParticulars_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPersonParticulars.Advance
        If e.AdvanceNext = True Then
            Dim intActiveRow As Integer
            intActiveRow = sprPersonParticulars_Sheet1.ActiveRowIndex
            sprPersonParticulars_Sheet1.AddRows(intActiveRow, 1)
        End If
    End Sub

    Private Sub sprPersonParticulars_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprPersonParticulars.EditChange
        blnPersonParticular = True
    End Sub

    Private Sub sprPersonParticulars_KeyDown(sender As Object, e As KeyEventArgs) Handles sprPersonParticulars.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim intActiveRow, intActiveColumn As Integer
            intActiveRow = sprPersonParticulars_Sheet1.ActiveRowIndex
            intActiveColumn = sprPersonParticulars_Sheet1.ActiveColumnIndex
            If sprPersonParticulars_Sheet1.IsSelected(intActiveRow, intActiveColumn) = True Then sprPersonParticulars_Sheet1.Cells(intActiveRow, intActiveColumn).ResetText()
        End If
    End Sub

    ''' <summary>
    ''' Prints the focused grid with the establishment name and verification date as headings; any
    ''' other focused control prints nothing.
    ''' </summary>
    Private Sub mnuPrintSheet_Click(sender As Object, e As EventArgs) Handles mnuPrintSheet.Click
        Dim strTitle, strTitle2 As String
        strTitle = "Employer Name :" & UCase(txtEstablishmentName.Text)
        strTitle2 = "Date : " & mskVerificationDate.Text
        Select Case ActiveControl.Name
            Case "sprLesseeDetails"
                PrintSpreadSheet(sprLesseeDetails, strTitle, strTitle2)
            Case "sprManagerDetails"
                PrintSpreadSheet(sprManagerDetails, strTitle, strTitle2)
            Case "sprOwnerParticulars"
                PrintSpreadSheet(sprOwnerParticulars, strTitle, strTitle2)
            Case "sprPersonParticulars"
                PrintSpreadSheet(sprPersonParticulars, strTitle, strTitle2)
        End Select
    End Sub

    ''' <summary>
    ''' Handles TextChanged for every basic-detail text box, not only the code box, so any change to
    ''' them marks the basic section for saving.
    ''' </summary>
    Private Sub txtCodeNo_TextChanged(sender As Object, e As EventArgs) Handles txtEstablishmentName.TextChanged, txtCodeNo.TextChanged, txtPostalAddr1.TextChanged, txtPostalAdrr2.TextChanged, txtIndustryType.TextChanged, txtcommencementDate.TextChanged, txtWonerRun.TextChanged, txtEmployerDesignation.TextChanged, txtcommencementDate.TextChanged
        blnFormChanged = True
    End Sub

    ''' <summary>
    ''' Both masked date boxes mark the basic section as changed. This includes assignments made in
    ''' code, such as the one in btnDelete_Click.
    ''' </summary>
    Private Sub mskClosureDate_TextChanged(sender As Object, e As EventArgs) Handles mskClosureDate.TextChanged, mskVerificationDate.TextChanged
        blnFormChanged = True
    End Sub
End Class
