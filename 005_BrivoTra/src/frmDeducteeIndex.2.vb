' Partial form code that numbers, edits, clears and saves deductee records in a SQL Server
' database through the shared connection cnTpForms. New keys are the current maximum plus one,
' read from AssesseeLinkTable and DeducteeInfo. The ids land in form state such as intDeducteeId,
' intDeducteeAssesseeNo and intOrganisationID. SaveDeducteeInfo then uses that state to choose
' between updating an existing row and inserting new DeducteeInfo and AssesseeLinkTable rows.
' Every routine routes errors to LogError and resumes at a Closing label, so failures are logged
' rather than thrown to the caller.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class frmDeducteeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the next assessee number: the highest AssesseeNo in AssesseeLinkTable plus one, or 1
    ''' when the table holds no numbers. For example, a maximum of 41 gives 42. cnTpForms must
    ''' already be open. If the query fails, the result is never assigned and the function returns
    ''' 0.
    ''' </summary>
    Public Shared Function GenerateAssesseeNo() As Long
        On Error GoTo err_Renamed

        Dim strAssesseeSql As String
        Dim sqlAssesseeCmd As SqlCommand = New SqlCommand
        strAssesseeSql = "Select Max(AssesseeNo) From [AssesseeLinkTable] Where AssesseeNo Is Not Null"
        sqlAssesseeCmd = New SqlCommand(strAssesseeSql, cnTpForms)

        ' MAX over no rows yields DBNull rather than no row, so the empty-table case is detected
        ' here; the Else branch executes the query again to read the value.
        If IsDBNull(sqlAssesseeCmd.ExecuteScalar()) Then
            GenerateAssesseeNo = 1
        Else
            ' With Option Strict Off, the Object returned by ExecuteScalar is late-bound, added to
            ' 1 and converted to Long on assignment.
            GenerateAssesseeNo = sqlAssesseeCmd.ExecuteScalar + 1
        End If

Closing:
        strAssesseeSql = Nothing
        sqlAssesseeCmd = Nothing
        Exit Function
' After logging, Resume Closing clears the command and exits, so callers get whatever value was
' assigned before the failure.
err_Renamed:
        LogError(Err.Description, "frmAI -- GenerateAssesseeNo", True)
        Resume Closing
    End Function

    ''' <summary>
    ''' Picks the next DeducteeId as the maximum across all of DeducteeInfo, with no DeductorId
    ''' filter, plus one, or 1 when empty. The value goes both to txtDeducteeId and to
    ''' intDeducteeId, which SaveDeducteeInfo later uses as the row key.
    ''' </summary>
    Public Sub GenerateDeducteeId()
        On Error GoTo err_Renamed

        StrSql = "Select Max(DeducteeId) From [DeducteeInfo] "
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)

        If IsDBNull(sqlCmdTPForms.ExecuteScalar()) Then
            txtDeducteeId.Text = 1
            intDeducteeId = 1
        Else
            ' The sum is written to the text box and then parsed back, so both holders carry the
            ' same number; a maximum of 7 gives "8" and 8.
            txtDeducteeId.Text = sqlCmdTPForms.ExecuteScalar() + 1
            intDeducteeId = CInt(txtDeducteeId.Text)
        End If

Closing:
        StrSql = Nothing
        sqlCmdTPForms = Nothing

        Exit Sub
err_Renamed:
        LogError(Err.Description, "frmAI - GenerateDeducteeId", True)
        Resume Closing
    End Sub
    ''' <summary>
    ''' Switches the deductee fields between editable and locked. The PAN box stays Enabled in both
    ''' states and only its ReadOnly flag follows the argument, so its text can still be selected
    ''' while locked. Background colours are set to white whatever the flag.
    ''' </summary>
    Private Sub ChangeBackColorOfDeducteeControls(ByVal blnEnabledFlag As Boolean)
        On Error GoTo err_Renamed

        txtDeducteeName.Enabled = blnEnabledFlag
        txtDeducteePAN.Enabled = True : txtDeducteePAN.ReadOnly = Not (blnEnabledFlag)
        cboDeducteeStatus.Enabled = blnEnabledFlag
        cboDeducteeGroup.Enabled = blnEnabledFlag
        txtDeducteeAddr1.Enabled = blnEnabledFlag
        txtDeducteeAddress2.Enabled = blnEnabledFlag
        txtDeducteeAddress3.Enabled = blnEnabledFlag
        txtDeducteeAddr4.Enabled = blnEnabledFlag
        txtDeducteeCity.Enabled = blnEnabledFlag
        txtDeducteeDistrict.Enabled = blnEnabledFlag
        cboDeducteeState.Enabled = blnEnabledFlag
        txtDeducteePIN.Enabled = blnEnabledFlag
        txtDeducteeStd.Enabled = blnEnabledFlag
        txtDeducteePhone.Enabled = blnEnabledFlag
        txtDeducteeEmail.Enabled = blnEnabledFlag
        txtDeducteeCellNo.Enabled = blnEnabledFlag
        cboDeducteeWard.Enabled = blnEnabledFlag
        cboDeducteeGroup.Enabled = blnEnabledFlag
        txtContactPerson.Enabled = blnEnabledFlag
        cboDeducteeResidentialStatus.Enabled = blnEnabledFlag
        cboBranch.Enabled = blnEnabledFlag
        txtDeducteeRemark.Enabled = blnEnabledFlag

        ' DropDownList limits Group and Ward to items already in their lists, so free text cannot
        ' be typed into them.
        cboDeducteeGroup.DropDownStyle = ComboBoxStyle.DropDownList
        cboDeducteeWard.DropDownStyle = ComboBoxStyle.DropDownList


        txtDeducteeName.BackColor = System.Drawing.Color.White
        txtDeducteePAN.BackColor = System.Drawing.Color.White
        cboDeducteeStatus.BackColor = System.Drawing.Color.White
        cboDeducteeGroup.BackColor = System.Drawing.Color.White
        txtDeducteeAddr1.BackColor = System.Drawing.Color.White
        txtDeducteeAddress2.BackColor = System.Drawing.Color.White
        txtDeducteeAddress3.BackColor = System.Drawing.Color.White
        txtDeducteeAddr4.BackColor = System.Drawing.Color.White
        txtDeducteeCity.BackColor = System.Drawing.Color.White
        txtDeducteeDistrict.BackColor = System.Drawing.Color.White
        cboDeducteeState.BackColor = System.Drawing.Color.White
        txtDeducteePIN.BackColor = System.Drawing.Color.White
        txtDeducteeStd.BackColor = System.Drawing.Color.White
        txtDeducteePhone.BackColor = System.Drawing.Color.White
        txtDeducteeEmail.BackColor = System.Drawing.Color.White
        txtDeducteeCellNo.BackColor = System.Drawing.Color.White
        cboDeducteeWard.BackColor = System.Drawing.Color.White
        cboDeducteeGroup.BackColor = System.Drawing.Color.White
        txtContactPerson.BackColor = System.Drawing.Color.White
        cboDeducteeResidentialStatus.BackColor = System.Drawing.Color.White
        cboBranch.BackColor = System.Drawing.Color.White
        txtDeducteeRemark.BackColor = System.Drawing.Color.White

Closing:
        Exit Sub
err_Renamed:
        LogError(Err.Description, "frmAI - ChangeBackColorOfDeducteeControls", True)
        Resume Closing
    End Sub
    ''' <summary>
    ''' Resets the form for a new deductee. It zeroes the id and assessee number that
    ''' SaveDeducteeInfo keys on, blanks every text field, deselects the combos, empties both grids
    ''' and drops the loaded transaction data.
    ''' </summary>
    Private Sub ClearDeducteeInfo()
        On Error GoTo err_Renamed

        intDeducteeId = 0
        intDeducteeAssesseeNo = 0

        txtDeducteeAddr1.Text = Nothing
        txtDeducteeAddress2.Text = Nothing
        txtDeducteeAddress3.Text = Nothing
        txtDeducteeAddr4.Text = Nothing
        txtDeducteeCellNo.Text = Nothing
        txtDeducteeCity.Text = Nothing
        txtDeducteeDistrict.Text = Nothing
        txtDeducteeEmail.Text = Nothing
        txtDeducteeId.Text = Nothing
        txtDeducteeName.Text = Nothing
        txtDeducteePAN.Text = Nothing
        txtDeducteePhone.Text = Nothing
        txtDeducteePIN.Text = Nothing
        txtDeducteeRemark.Text = Nothing
        txtDeducteeStd.Text = Nothing
        txtContactPerson.Text = Nothing

        cboBranch.SelectedIndex = -1
        cboDeducteeStatus.SelectedIndex = -1
        cboDeducteeWard.SelectedIndex = -1
        cboDeducteeGroup.SelectedIndex = -1
        cboDeducteeState.SelectedIndex = -1
        cboAssignWorkStatus.SelectedIndex = -1
        cboDeducteeResidentialStatus.SelectedIndex = -1
        cboBranch.SelectedIndex = -1

        ' Only the used block starting at cell 0,0 is cleared, sized by the sheet's non-empty row
        ' and column counts, so an already empty sheet clears a zero-sized range.
        sprDeducteeTDSDetails_Sheet1.ClearRange(0, 0, sprDeducteeTDSDetails_Sheet1.NonEmptyRowCount, sprDeducteeTDSDetails_Sheet1.NonEmptyColumnCount, True)
        sprPurchaserTransactionDetails_Sheet1.ClearRange(0, 0, sprPurchaserTransactionDetails_Sheet1.NonEmptyRowCount, sprPurchaserTransactionDetails_Sheet1.NonEmptyColumnCount, True)

        ' The adapter reference is dropped and the dataset emptied, and the section combo is
        ' unbound so it no longer lists entries from the previous deductee.
        adTransactionDetails = Nothing
        dsTransactionDetails.Clear()
        cboDeducteeSection.DataSource = Nothing

' Closing runs on both the normal and the error path, so the changed flag is cleared even when
' clearing stopped partway.
Closing:
        blnDeducteeDetailsChanged = False

        StrSql = Nothing
        sqlCmdTPForms = Nothing

        sqlReaderTPForms.Close()
        Exit Sub
err_Renamed:
        LogError(Err.Description, "frmAI - ClearDeducteeInfo", True)
        Resume Closing
    End Sub
    ''' <summary>
    ''' Saves the deductee currently on the form. It first looks for a row matching intDeducteeId
    ''' and intOrganisationID. If one exists, the row is updated only when blnDeducteeDetailsChanged
    ''' is set. Otherwise a DeducteeInfo row and a matching AssesseeLinkTable row are inserted and
    ''' the "last added" label is shown. The ids must be set before the call, for example by
    ''' GenerateDeducteeId and GenerateAssesseeNo.
    ''' </summary>
    Private Sub SaveDeducteeInfo()
        On Error GoTo err_Renamed

        StrSql = "Select * From [DeducteeInfo] Where DeducteeId=" + intDeducteeId.ToString + _
                 " And DeductorId=" + intOrganisationID.ToString & ""
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        ' The reader is closed in both branches before any further command runs, because a
        ' SqlConnection with an open reader rejects other commands unless multiple active result
        ' sets are enabled.
        If sqlReaderTPForms.HasRows Then
            sqlReaderTPForms.Close()

            ' An existing record with no recorded edits is left untouched and no statement is
            ' sent.
            If blnDeducteeDetailsChanged = True Then

                StrSql = "Update [DeducteeInfo] Set PAN=@PAN" & _
                         ",Status=@Status" & _
                         ",Name=@Name" & _
                         ", Address1=@Address1" & _
                         ",Address2=@Address2" & _
                         ",Address3=@Address3" & _
                         ",Address4=@Address4" & _
                         ",City=@City" & _
                         ", District=@District" & _
                         ",State=@State" & _
                         ", PIN=@PIN" & _
                         ",StdCode=@StdCode" & _
                         ",Phone=@Phone" & _
                         ", CellNo=@CellNo" & _
                         ",Email=@Email" & _
                         ",Ward=@Ward" & _
                         ",Remark=@Remark" & _
                         ",ResStatus=@ResStatus" & _
                         ",[Group]=@Group" & _
                         ",ContactPerson=@ContactPerson," & _
                         " Branch=@Branch" & _
                         " Where DeducteeId=" & intDeducteeId.ToString + _
                         " And DeductorId=" + intOrganisationID.ToString

                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                ' On update, Strings.Left keeps at most the first 10 characters of the PAN text;
                ' "ABCDE1234FX" is stored as "ABCDE1234F", and shorter text passes unchanged.
                sqlCmdTPForms.Parameters.AddWithValue("@PAN", Strings.Left(txtDeducteePAN.Text, 10))
                sqlCmdTPForms.Parameters.AddWithValue("@Status", cboDeducteeStatus.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Name", txtDeducteeName.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Address1", txtDeducteeAddr1.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Address2", txtDeducteeAddress2.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Address3", txtDeducteeAddress3.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Address4", txtDeducteeAddr4.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@City", txtDeducteeCity.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@District", txtDeducteeDistrict.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@State", cboDeducteeState.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@PIN", txtDeducteePIN.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@StdCode", txtDeducteeStd.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Phone", txtDeducteePhone.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@CellNo", txtDeducteeCellNo.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Email", txtDeducteeEmail.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Ward", cboDeducteeWard.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Remark", txtDeducteeRemark.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@ResStatus", cboDeducteeResidentialStatus.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Group", cboDeducteeGroup.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@ContactPerson", txtContactPerson.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Branch", cboBranch.Text)
                sqlCmdTPForms.ExecuteNonQuery()
            End If
        Else

            sqlReaderTPForms.Close()

            ' The deductor, deductee and assessee numbers are joined into the statement as
            ' literals, while the field values go in as parameters. EntryDate is the local time as
            ' text in MM/dd/yyyy hh:mm:ss tt form, a 12-hour clock with AM/PM, and the server
            ' converts it to a date.
            StrSql = "Insert Into [DeducteeInfo] (DeductorId,DeducteeId,AssesseeNo,PAN,Status,Name,Address1,Address2,Address3,City,District,State," & _
            " PIN,StdCode,Phone,CellNo,Email,Ward,Remark,ResStatus,[Group],Address4,ContactPerson,Branch,EntryDate) " & _
            "Values (" & intOrganisationID.ToString & "," & intDeducteeId.ToString & "," & intDeducteeAssesseeNo.ToString & ",@PAN,@Status," & _
            "@Name,@Address1,@Address2,@Address3," & _
            "@City,@District,@State,@PIN," & _
            "@StdCode,@Phone,@CellNo,@Email," & _
            "@Ward,@Remark,@ResStatus," & _
            "@Group,@Address4,@ContactPerson,@Branch,'" & _
            Format(Date.Now, "MM/dd/yyyy hh:mm:ss tt").ToString & "')"

            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@PAN", txtDeducteePAN.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Status", cboDeducteeStatus.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Name", txtDeducteeName.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Address1", txtDeducteeAddr1.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Address2", txtDeducteeAddress2.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Address3", txtDeducteeAddress3.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@City", txtDeducteeCity.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@District", txtDeducteeDistrict.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@State", cboDeducteeState.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@PIN", txtDeducteePIN.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@StdCode", txtDeducteeStd.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Phone", txtDeducteePhone.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@CellNo", txtDeducteeCellNo.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Email", txtDeducteeEmail.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Ward", cboDeducteeWard.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Remark", txtDeducteeRemark.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@ResStatus", cboDeducteeResidentialStatus.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Group", cboDeducteeGroup.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Address4", txtDeducteeAddr4.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@ContactPerson", txtContactPerson.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Branch", cboBranch.Text)
            sqlCmdTPForms.ExecuteNonQuery()

            StrSql = Nothing
            sqlCmdTPForms = Nothing

            ' The link row pairs the assessee number with this deductor and deductee; because
            ' GenerateAssesseeNo reads this table's maximum, its next call returns one more than
            ' this number.
            StrSql = "Insert Into [AssesseeLinkTable] (AssesseeNo,DeductorId,DeducteeId)" & _
                     " Values (" & intDeducteeAssesseeNo.ToString & " ," & intOrganisationID.ToString + _
                     "," + intDeducteeId.ToString & ")"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.ExecuteNonQuery()

            StrSql = Nothing
            sqlCmdTPForms = Nothing

            ' The PAN suffix is added only when the trimmed PAN is non-blank: name "X" with an
            ' empty PAN shows "Last Deductee Added :X", and with PAN "P" it shows "Last Deductee
            ' Added :X - P".
            lblLastEmployeeAdded.Text = "Last Deductee Added :" + txtDeducteeName.Text + (IIf(Trim(txtDeducteePAN.Text) = "", "", " - " + txtDeducteePAN.Text))
            lblLastEmployeeAdded.Visible = True
        End If

Closing:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' The reader is closed here only when one exists, which also covers an error raised before
        ' or during ExecuteReader.
        If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Exit Sub

' Errors are logged and execution resumes at Closing, so the caller is never told that the save
' failed.
err_Renamed:
        LogError(Err.Description, "frmAI - SaveDeducteeInfo", True)
        Resume Closing
    End Sub
End Class
