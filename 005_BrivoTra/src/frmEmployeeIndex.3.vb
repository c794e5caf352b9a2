Imports System.Data.SqlClient
Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks the recruitment fields for saving. SaveEmployeeOptionalInfo runs its EmployeeInfo
    ''' update only while this is True, and clears it only after every marked section has saved.
    ''' </summary>
    Dim blnRecruitementChanged As Boolean
    ''' <summary>
    ''' Matched against DeductorId in the recruitment update. When no EmployeeInfo row has both this
    ''' value and intEmployeeId, that update changes nothing and raises no error.
    ''' </summary>
    Public intOrganisationID As Long

    ''' <summary>
    ''' Each flag gates one section of SaveEmployeeOptionalInfo. A section's grid is written only
    ''' while its flag is True, so unchanged tabs cost no database round trip.
    ''' </summary>
    Dim blnQualificationChanged As Boolean, blnPreviousEmployementChanged As Boolean, blnEmergencyInfoChanged As Boolean
    Dim blnTrainingDetailsChanged As Boolean, blnMaterialSuppliedChanged As Boolean
    ''' <summary>
    ''' Names the panel the frame timer acts on. The save sets it to pnlEmployeeOtherInfo just
    ''' before enabling timFrameExpand, so it must be assigned before the timer starts.
    ''' </summary>
    Dim strCurrentFrame As String

    Friend WithEvents cboRecruitementFrom As System.Windows.Forms.ComboBox
    Friend WithEvents cboContractorName As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Its text goes into every emergency contact row the save inserts, so all contacts for one
    ''' employee carry the same blood group value.
    ''' </summary>
    Friend WithEvents cboBloodGroup As System.Windows.Forms.ComboBox

    Private Shared Function AddTextParameter(ByVal sqlParams As List(Of SqlParameter), ByVal strValue As String) As String
        Dim strName As String = "@p" & sqlParams.Count.ToString
        sqlParams.Add(New SqlParameter(strName, If(strValue, "")))
        Return strName
    End Function

    ''' <summary>
    ''' Uses the same naming scheme as AddTextParameter and shares its counter, so text and date
    ''' parameters can be mixed in one statement. The DateTime type sends the server a date value
    ''' rather than text for it to convert.
    ''' </summary>
    Private Shared Function AddDateParameter(ByVal sqlParams As List(Of SqlParameter), ByVal dtmValue As Date) As String
        Dim strName As String = "@p" & sqlParams.Count.ToString
        sqlParams.Add(New SqlParameter(strName, SqlDbType.DateTime) With {.Value = dtmValue})
        Return strName
    End Function

    ''' <summary>
    ''' Writes each changed tab of the employee's optional details in a fixed order: education,
    ''' previous employment, emergency contacts, recruitment, training, then material supplied. Each
    ''' section reads its grid or fields, builds one SQL batch with its own parameters, and runs it
    ''' on cnTpForms.
    ''' </summary>
    Private Sub SaveEmployeeOptionalInfo()
        ' Any failure below is logged and jumps to the cleanup at L0. The change flags are then
        ' not reset, so the next save retries every section still marked.
        On Error GoTo L1

        ' The busy cursor stays until the cleanup at L0 restores it, on both the success and the
        ' error path.
        Me.Cursor = Cursors.WaitCursor

        StrSql = ""
        Dim intCount As Integer
        ' One list is shared by every section. Each section clears it first, so the @p names in
        ' its SQL text match the parameters attached to its command.
        Dim sqlParams As New List(Of SqlParameter)
        '-------------------------------------------------
        If blnQualificationChanged = True Then
            sqlParams.Clear()
            ' Each section replaces the employee's rows. It sends the delete and all inserts as
            ' one batch, so an empty grid leaves only the delete and removes every stored row.
            StrSql = "Delete From [Employee Education Info] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And EmployeeID=" & intEmployeeId.ToString
            StrSql = StrSql & ""

            ' Covers rows 0 to NonEmptyRowCount - 1, and each cell becomes its own parameter. The
            ' list is cleared for each section, so its names start again at @p0.
            For intCount = 0 To sprEducationalInfo_Sheet1.NonEmptyRowCount - 1
                ' Each row adds six parameters in column-list order. Example: two non-empty rows
                ' give @p0 to @p5 for row 0 and @p6 to @p11 for row 1. The two key values are
                ' written into the text as numbers, not parameters.
                StrSql = StrSql & vbCrLf & "Insert Into [Employee Education Info] " & _
                                "(DeductorAssesseeNo,EmployeeID,DegereeName,InstitutionName,Subject,Year,Percentage,Division) " & _
                                "Values" & _
                                " (" & _
                            intOrganisationAssesseeNo.ToString & "," & _
                            intEmployeeId.ToString & "," & _
                            AddTextParameter(sqlParams, sprEducationalInfo_Sheet1.Cells(intCount, 0).Text) & "," & _
                            AddTextParameter(sqlParams, sprEducationalInfo_Sheet1.Cells(intCount, 1).Text) & "," & _
                            AddTextParameter(sqlParams, sprEducationalInfo_Sheet1.Cells(intCount, 2).Text) & "," & _
                            AddTextParameter(sqlParams, sprEducationalInfo_Sheet1.Cells(intCount, 3).Text) & "," & _
                            AddTextParameter(sqlParams, sprEducationalInfo_Sheet1.Cells(intCount, 4).Text) & "," & _
                            AddTextParameter(sqlParams, sprEducationalInfo_Sheet1.Cells(intCount, 5).Text) & _
                            ")"
            Next intCount

            ' Always true here, because the delete text is never empty.
            If StrSql <> "" Then
                Call CheckDatabaseConnection()
                ' The parameters are attached only after the whole batch text is built, because
                ' the names in that text come from the same list.
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddRange(sqlParams.ToArray)
                Dim intAssProRecordCount As Integer = sqlCmdTPForms.ExecuteNonQuery
                ' Clears the shared text and command so the next section starts from nothing.
                StrSql = Nothing : sqlCmdTPForms = Nothing
            End If
        End If
        '--------------------------------------------------------------
        If blnPreviousEmployementChanged = True Then
            sqlParams.Clear()
            StrSql = ""
            ' Each section runs as a separate command with no shared transaction. A failure in a
            ' later section leaves earlier sections already saved.
            StrSql = "Delete From [Employee Previous Employement Details] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And EmployeeID=" & intEmployeeId.ToString
            StrSql = StrSql & ""

            For intCount = 0 To sprPreviousEmployementDetails_Sheet1.NonEmptyRowCount - 1
                ' Grid columns 6 and 5 feed Remarks and ReasonForLeavingTheService in that order.
                ' Column 4 goes in unquoted as Val of its text, which reads the leading number and
                ' gives 0 for empty or non-numeric text. Example: "12500 pm" becomes 12500.
                StrSql = StrSql & vbCrLf & "Insert Into [Employee Previous Employement Details] " & _
                                "(DeductorAssesseeNo,EmployeeID,OrganisationName,JoiningDate,LeavingDate,Disignation,Salary,Remarks,ReasonForLeavingTheService)  " & _
                                "Values" & _
                                " (" & _
                            intOrganisationAssesseeNo.ToString & "," & _
                            intEmployeeId.ToString & "," & _
                            AddTextParameter(sqlParams, sprPreviousEmployementDetails_Sheet1.Cells(intCount, 0).Text) & "," & _
                            AddTextParameter(sqlParams, sprPreviousEmployementDetails_Sheet1.Cells(intCount, 1).Text) & "," & _
                            AddTextParameter(sqlParams, sprPreviousEmployementDetails_Sheet1.Cells(intCount, 2).Text) & "," & _
                            AddTextParameter(sqlParams, sprPreviousEmployementDetails_Sheet1.Cells(intCount, 3).Text) & "," & _
                          Val(sprPreviousEmployementDetails_Sheet1.Cells(intCount, 4).Text).ToString & "," & _
                          AddTextParameter(sqlParams, sprPreviousEmployementDetails_Sheet1.Cells(intCount, 6).Text) & "," & _
                            AddTextParameter(sqlParams, sprPreviousEmployementDetails_Sheet1.Cells(intCount, 5).Text) & _
                            ")"
            Next intCount

            If StrSql <> "" Then
                Call CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddRange(sqlParams.ToArray)
                Dim intAssProRecordCount As Integer = sqlCmdTPForms.ExecuteNonQuery
                StrSql = Nothing : sqlCmdTPForms = Nothing
            End If
        End If
        '--------------------------------------------------------------
        If blnEmergencyInfoChanged = True Then
            sqlParams.Clear()
            StrSql = "Delete From [Employee Emergency Contact Info] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & " And EmployeeID=" & intEmployeeId.ToString
            StrSql = StrSql & ""

            ' Writes one insert per non-empty contact row. Only the three grid columns vary
            ' between rows; the blood group is the same combo text each time.
            For intCount = 0 To sprEmergencyInfo_Sheet1.NonEmptyRowCount - 1
                StrSql = StrSql & vbCrLf & "Insert Into [Employee Emergency Contact Info] " & _
                                "(DeductorAssesseeNo,EmployeeID,PersonName,PersonPhNo,PersonAddr,EmployeeBloodGroup) " & _
                                "Values" & _
                                " (" & _
                            intOrganisationAssesseeNo.ToString & "," & _
                            intEmployeeId.ToString & "," & _
                            AddTextParameter(sqlParams, sprEmergencyInfo_Sheet1.Cells(intCount, 0).Text) & "," & _
                            AddTextParameter(sqlParams, sprEmergencyInfo_Sheet1.Cells(intCount, 1).Text) & "," & _
                            AddTextParameter(sqlParams, sprEmergencyInfo_Sheet1.Cells(intCount, 2).Text) & "," & _
                            AddTextParameter(sqlParams, cboBloodGroup.Text) & _
                            ")"
            Next intCount

            If StrSql <> "" Then
                Call CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddRange(sqlParams.ToArray)
                Dim intAssProRecordCount As Integer = sqlCmdTPForms.ExecuteNonQuery
                StrSql = Nothing : sqlCmdTPForms = Nothing
            End If
        End If
        '---------------------------------------------------------------
        If blnRecruitementChanged = True Then
            ' Strings.Left cuts both combo texts to at most 70 characters before they become
            ' parameters. Example: a 90-character contractor name is stored as its first 70
            ' characters. The commission is sent as Val of its text, so it is 0 when the box is
            ' empty.
            sqlParams.Clear()
            ' Unlike the other sections, this updates one existing EmployeeInfo row keyed by
            ' EmployeeId and DeductorId. No row is inserted when none matches.
            StrSql = "Update [EmployeeInfo] Set WorkProfile=" & AddTextParameter(sqlParams, txtWorkProfile.Text) & " ," & _
                                                    "ProjectWork=" & AddTextParameter(sqlParams, txtProjectWork.Text) & "," & _
                                                    "RecruitementMedia=" & AddTextParameter(sqlParams, Strings.Left(cboRecruitementFrom.Text, 70)) & "," & _
                                                    "ContractorName=" & AddTextParameter(sqlParams, Strings.Left(cboContractorName.Text, 70)) & "," & _
                                                    "ContractorCommission=" & Val(txtCommissionToAgency.Text).ToString & _
                                                    " Where EmployeeId=" & intEmployeeId.ToString & _
                                                    " And DeductorId=" & intOrganisationID.ToString & ""

            Call CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddRange(sqlParams.ToArray)
            ' Zero means the command waits with no time limit.
            sqlCmdTPForms.CommandTimeout = 0
            ' Unlike the earlier sections, this command is not cleared here. The cleanup at L0
            ' drops it.
            Dim intRecordCount As Integer = sqlCmdTPForms.ExecuteNonQuery
        End If
        '-------------------------------------------------------------------------------------------------
        If blnTrainingDetailsChanged = True Then
            sqlParams.Clear()
            ' This section is keyed by intDeductorAssesseeNo, while the other sections use
            ' intOrganisationAssesseeNo.
            StrSql = "Delete From [Employee Training Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & intEmployeeId.ToString
            StrSql = StrSql & ""

            ' Rows are inserted with intDeductorAssesseeNo as well, so the delete above matches
            ' the rows this section wrote on an earlier save.
            For intCount = 0 To sprTrainingDetails_Sheet1.NonEmptyRowCount - 1
                StrSql = StrSql & vbCrLf & "Insert Into [Employee Training Details] " & _
                                "(DeductorAssesseeNo,EmployeeID,TrainingPeriod,Institute,NatureOfTraining) " & _
                                "Values " & _
                                " (" & intDeductorAssesseeNo.ToString & "," & _
                            intEmployeeId.ToString & "," & _
                            AddTextParameter(sqlParams, sprTrainingDetails_Sheet1.Cells(intCount, 0).Text) & "," & _
                            AddTextParameter(sqlParams, sprTrainingDetails_Sheet1.Cells(intCount, 1).Text) & "," & _
                            AddTextParameter(sqlParams, sprTrainingDetails_Sheet1.Cells(intCount, 2).Text) & _
                            ")"
            Next intCount

            If StrSql <> "" Then
                Call CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddRange(sqlParams.ToArray)
                sqlCmdTPForms.CommandTimeout = 0
                Dim intRecordCount As Integer = sqlCmdTPForms.ExecuteNonQuery
            End If
        End If
        '--------------------------------------------------------------------------------------------------
        If blnMaterialSuppliedChanged = True Then
            sqlParams.Clear()
            ' Material rows are never deleted here. Each grid row is either inserted or updated,
            ' so rows removed from the grid stay in the table.
            StrSql = ""
            Dim intCount1 As Integer

            ' Both branches below add to one batch. The StrSql = "" test only decides whether a
            ' line break goes first, so a grid with mixed new and existing rows runs as a single
            ' command.
            For intCount1 = 0 To sprMaterialSuppli_Sheet1.NonEmptyRowCount - 1
                ' A row counts as new when the tag on column 1 gives Val <= 0, which includes an
                ' empty or non-numeric tag.
                If Val(sprMaterialSuppli_Sheet1.Cells(intCount1, 1).Tag) <= 0 Then
                    ' DateValue parses column 0 as a date. Text it can't parse raises an error
                    ' that jumps to L1 before this batch is sent, so no material row from this
                    ' save is written.
                    If StrSql = "" Then
                        ' This insert lists no columns, so its values must follow the table's
                        ' column order.
                        StrSql = "Insert Into [Material Supplied] Values (" & _
                                  intOrganisationAssesseeNo.ToString & "," & _
                                  intEmployeeId.ToString & "," & _
                                  AddTextParameter(sqlParams, sprMaterialSuppli_Sheet1.Cells(intCount1, 1).Text) & "," & _
                                  AddDateParameter(sqlParams, DateValue(sprMaterialSuppli_Sheet1.Cells(intCount1, 0).Text)) & ", " & _
                                   Val(sprMaterialSuppli_Sheet1.Cells(intCount1, 2).Text).ToString & "," & _
                                  AddTextParameter(sqlParams, sprMaterialSuppli_Sheet1.Cells(intCount1, 3).Text) & _
                                  ")"
                    Else
                        StrSql = StrSql & vbCrLf & "Insert Into [Material Supplied] Values (" & _
                                  intOrganisationAssesseeNo.ToString & "," & _
                                  intEmployeeId.ToString & "," & _
                                  AddTextParameter(sqlParams, sprMaterialSuppli_Sheet1.Cells(intCount1, 1).Text) & "," & _
                                  AddDateParameter(sqlParams, DateValue(sprMaterialSuppli_Sheet1.Cells(intCount1, 0).Text)) & ", " & _
                                  Val(sprMaterialSuppli_Sheet1.Cells(intCount1, 2).Text).ToString & "," & _
                                  AddTextParameter(sqlParams, sprMaterialSuppli_Sheet1.Cells(intCount1, 3).Text) & _
                                  ")"
                    End If

                Else
                    ' Existing rows are updated in place. The MaterialID in the Where clause is
                    ' Val of column 0's tag. The four values written are the same grid cells the
                    ' insert uses.
                    If StrSql = "" Then
                        StrSql = "Update [Material Supplied] Set MaterialDescription=" & AddTextParameter(sqlParams, sprMaterialSuppli_Sheet1.Cells(intCount1, 1).Text) & _
                    ",IssueDate=" & AddDateParameter(sqlParams, DateValue(sprMaterialSuppli_Sheet1.Cells(intCount1, 0).Text)) & _
                    ",MaterialCost=" & Val(sprMaterialSuppli_Sheet1.Cells(intCount1, 2).Text).ToString & _
                    ",Remark=" & AddTextParameter(sqlParams, sprMaterialSuppli_Sheet1.Cells(intCount1, 3).Text) & " Where " & _
                    " MaterialID=" & Val(sprMaterialSuppli_Sheet1.Cells(intCount1, 0).Tag).ToString & ""
                    Else
                        StrSql = StrSql & vbCrLf & "Update [Material Supplied] Set MaterialDescription=" & AddTextParameter(sqlParams, sprMaterialSuppli_Sheet1.Cells(intCount1, 1).Text) & _
                                ",IssueDate=" & AddDateParameter(sqlParams, DateValue(sprMaterialSuppli_Sheet1.Cells(intCount1, 0).Text)) & _
                                ",MaterialCost=" & Val(sprMaterialSuppli_Sheet1.Cells(intCount1, 2).Text).ToString & _
                                ",Remark=" & AddTextParameter(sqlParams, sprMaterialSuppli_Sheet1.Cells(intCount1, 3).Text) & " Where " & _
                                " MaterialID=" & Val(sprMaterialSuppli_Sheet1.Cells(intCount1, 0).Tag).ToString & ""
                    End If
                End If
            Next intCount1

            ' Stays empty when the grid has no non-empty rows, so no command is sent.
            If Trim(StrSql) <> "" Then
                Call CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddRange(sqlParams.ToArray)
                sqlCmdTPForms.CommandTimeout = 0
                Dim intRecordCount As Integer = sqlCmdTPForms.ExecuteNonQuery
            End If
        End If
        ' The flags are cleared only after every marked section has saved.
        blnQualificationChanged = False : blnPreviousEmployementChanged = False
        blnEmergencyInfoChanged = False : blnRecruitementChanged = False
        blnTrainingDetailsChanged = False : blnMaterialSuppliedChanged = False
        ' Clears the panel tag and restarts the frame timer for pnlEmployeeOtherInfo.
        pnlEmployeeOtherInfo.Tag = ""
        strCurrentFrame = "pnlEmployeeOtherInfo"
        timFrameExpand.Enabled = True
L0:
        ' Both paths reach this cleanup: the success path falls through, and the error path
        ' arrives through Resume L0. It drops the text and command and closes sqlReaderTPForms if
        ' that reader was left open.
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms.IsClosed = False Then
            sqlReaderTPForms.Close()
        End If

        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        ' Err.Description holds the message of the step that failed, such as a SQL error from
        ' ExecuteNonQuery or a date conversion error from DateValue.
        Call LogError(Err.Description, "frmAI - SaveEmployeeOptionalInfo", True)
        ' Resume goes to the shared cleanup so the cursor is restored on failure too.
        Resume L0
    End Sub

    ''' <summary>
    ''' Adds optional columns to EmployeeInfo when the customisation flag is set. It changes only
    ''' the table's structure and writes no employee data, so it can run before any save that uses
    ''' those columns.
    ''' </summary>
    Private Sub UpdateEmployeeInfo()
        ' Starts empty and is replaced before each statement, so each ALTER runs as its own
        ' command.
        Dim sqlCmdUpdate As New SqlCommand
        ' Errors are ignored so the columns can be added on every call. An ALTER for a column that
        ' already exists fails quietly, and the remaining statements still run.
        On Error Resume Next
        ' Under On Error Resume Next, a failed connection check does not stop the method. Each
        ' ALTER then fails the same way and is skipped in turn.
        Call CheckDatabaseConnection()
        ' The extra columns are added only for installations with this customisation flag set. All
        ' of them are nullable, so existing rows need no values.
        If blnEmployeeIndexCustomizationVeltetra = True Then
            StrSql = "Alter Table [EmployeeInfo] Add [CostCenterName] [nvarchar](max) NULL"
            sqlCmdUpdate = New SqlCommand(StrSql, cnTpForms)
            Call sqlCmdUpdate.ExecuteNonQuery()
            sqlCmdUpdate = Nothing
            '======================================================================
            StrSql = "Alter Table [EmployeeInfo] Add [CostCenterNo] [nvarchar](50) NULL"
            sqlCmdUpdate = New SqlCommand(StrSql, cnTpForms)
            Call sqlCmdUpdate.ExecuteNonQuery()
            sqlCmdUpdate = Nothing
            '======================================================================
            StrSql = "Alter Table [EmployeeInfo] Add [ProbationDate] [smalldatetime] NULL"
            sqlCmdUpdate = New SqlCommand(StrSql, cnTpForms)
            Call sqlCmdUpdate.ExecuteNonQuery()
            sqlCmdUpdate = Nothing
            '======================================================================
            StrSql = "Alter Table [EmployeeInfo] Add [ConfirmationDate] [smalldatetime] NULL"
            sqlCmdUpdate = New SqlCommand(StrSql, cnTpForms)
            Call sqlCmdUpdate.ExecuteNonQuery()
            sqlCmdUpdate = Nothing
        End If
    End Sub

End Class
