' Deletes one employee, or every employee of the current deductor, from every table that has an
' AssesseeNo, EmployeeAssesseeNo or EmployeeID column, and then refreshes the employee list.
' DeleteEmployee finds those tables through INFORMATION_SCHEMA and builds one batch of Delete
' statements per column name, joined by line breaks, and runs each batch on its own. In delete-all
' mode the other tables are matched through subqueries on EmployeeInfo, so EmployeeInfo is emptied
' last, by DeductorId, at the end of the EmployeeID batch. Two fixed detail tables are then
' cleared by the organisation's assessee number.
Imports BrivoTra.TPFormMain
Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form
#Region "Variable Declarations"

    ''' <summary>
    ''' Assessee number of the organisation whose PFVPF and ESIC detail rows are deleted. The caller
    ''' must set it before DeleteEmployee runs, since it is read only at that point.
    ''' </summary>
    Public intOrganisationAssesseeNo As Long

#End Region
    ''' <summary>
    ''' With blnDeleteAll False, removes only the current employee; with True, removes every
    ''' employee whose EmployeeInfo row has the current DeductorId.
    ''' </summary>
    Private Sub DeleteEmployee(ByVal blnDeleteAll As Boolean)
        ' On any error, control goes to ErrProc, which logs the error and resumes at ExitProc so
        ' the wait cursor is always reset. No transaction wraps the batches, so batches that
        ' already ran stay applied.
        On Error GoTo ErrProc
        Me.Cursor = Cursors.WaitCursor
        Dim Cmd As New SqlClient.SqlDataAdapter
        Dim DTTable As New DataSet
        Dim strDeleteQry As String = ""
        ' Upper makes the column-name match case-insensitive. Ordering by table name fixes the
        ' order of statements inside each batch.
        StrSql = "Select Column_name 'ColumnName',Table_name From INFORMATION_SCHEMA.COLUMNS Where Upper(Column_name) In ('ASSESSEENO','EMPLOYEEASSESSEENO','EMPLOYEEID') Order By Table_name,Column_name"
        CheckDatabaseConnection()
        Cmd = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        Cmd.Fill(DTTable, "Table&FieldCollection")
        Dim i As Integer
        ' The count uses 'ASSESSEENO' while the rows use 'AssesseeNo'. Both pick the same rows
        ' because DataTable.Select compares strings case-insensitively unless CaseSensitive is
        ' set. Index 1 of each row is Table_name.
        For i = 0 To DTTable.Tables(0).Select("ColumnName='ASSESSEENO'").Length - 1
            If blnDeleteAll = False Then
                If strDeleteQry = "" Then
                    ' Only EmployeeInfo is also limited by DeductorId. For example, with
                    ' AssesseeNo 42 and DeductorId 7, the batch starts "Delete From [EmployeeInfo]
                    ' Where AssesseeNo=42 And DeductorId = '7'", and each other table adds a line
                    ' without the DeductorId test.
                    If DTTable.Tables(0).Select("ColumnName='ASSESSEENO'")(i)("Table_name").ToString.Trim = "EmployeeInfo" Then
                        strDeleteQry = strDeleteQry & "Delete From [" & DTTable.Tables(0).Select("ColumnName='AssesseeNo'")(i)(1) & "] Where AssesseeNo=" & intEmployeeAssesseeNo.ToString & " And DeductorId = '" & intDeductorId.ToString & "'"
                    Else
                        strDeleteQry = strDeleteQry & "Delete From [" & DTTable.Tables(0).Select("ColumnName='AssesseeNo'")(i)(1) & "] Where AssesseeNo=" & intEmployeeAssesseeNo.ToString & ""
                    End If
                Else
                    If DTTable.Tables(0).Select("ColumnName='ASSESSEENO'")(i)("Table_name").ToString.Trim = "EmployeeInfo" Then
                        strDeleteQry = strDeleteQry & vbCrLf & "Delete From [" & DTTable.Tables(0).Select("ColumnName='AssesseeNo'")(i)(1) & "] Where AssesseeNo=" & intEmployeeAssesseeNo.ToString & " And DeductorId = '" & intDeductorId.ToString & "'"
                    Else
                        strDeleteQry = strDeleteQry & vbCrLf & "Delete From [" & DTTable.Tables(0).Select("ColumnName='AssesseeNo'")(i)(1) & "] Where AssesseeNo=" & intEmployeeAssesseeNo.ToString & ""
                    End If
                End If
            ElseIf DTTable.Tables(0).Select("ColumnName='AssesseeNo'")(i)("Table_name").ToString.Trim <> "EmployeeInfo" Then
                If strDeleteQry = "" Then
                    strDeleteQry = "Delete From [" & DTTable.Tables(0).Select("ColumnName='AssesseeNo'")(i)(1) & "] Where AssesseeNo IN (Select Distinct AssesseeNo From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & ")"
                Else
                    strDeleteQry = strDeleteQry & vbCrLf & "Delete From [" & DTTable.Tables(0).Select("ColumnName='AssesseeNo'")(i)(1) & "] Where AssesseeNo In (Select Distinct AssesseeNo From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & ")"
                End If
            End If
        Next
        ' An empty batch means no table has the column, so nothing is run. CommandTimeout 0 makes
        ' the command wait without a time limit.
        If strDeleteQry <> "" Then
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(strDeleteQry, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
        End If
        ' Resets the text so the EmployeeAssesseeNo batch is built from scratch.
        strDeleteQry = ""
        For i = 0 To DTTable.Tables(0).Select("ColumnName='EmployeeAssesseeNo'").Length - 1
            ' Same scheme as the AssesseeNo batch, applied to EmployeeAssesseeNo columns.
            If blnDeleteAll = False Then
                If strDeleteQry = "" Then
                    If DTTable.Tables(0).Select("ColumnName='EmployeeAssesseeNo'")(i)("Table_name").ToString.Trim = "EmployeeInfo" Then
                        strDeleteQry = strDeleteQry & "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeAssesseeNo'")(i)(1) & "] Where EmployeeAssesseeNo=" & intEmployeeAssesseeNo.ToString & " And DeductorId = '" & intDeductorId.ToString & "'"
                    Else
                        strDeleteQry = strDeleteQry & "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeAssesseeNo'")(i)(1) & "] Where EmployeeAssesseeNo=" & intEmployeeAssesseeNo.ToString & ""
                    End If
                Else
                    If DTTable.Tables(0).Select("ColumnName='EmployeeAssesseeNo'")(i)("Table_name").ToString.Trim = "EmployeeInfo" Then
                        strDeleteQry = strDeleteQry & vbCrLf & "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeAssesseeNo'")(i)(1) & "] Where EmployeeAssesseeNo=" & intEmployeeAssesseeNo.ToString & " And DeductorId = '" & intDeductorId.ToString & "'"
                    Else
                        strDeleteQry = strDeleteQry & vbCrLf & "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeAssesseeNo'")(i)(1) & "] Where EmployeeAssesseeNo=" & intEmployeeAssesseeNo.ToString & ""
                    End If
                End If
            Else
                ' Unlike the other two loops, this branch does not exclude EmployeeInfo. Every
                ' table found with EmployeeAssesseeNo is matched against the deductor's AssesseeNo
                ' values.
                If strDeleteQry = "" Then
                    strDeleteQry = "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeAssesseeNo'")(i)(1) & "] Where EmployeeAssesseeNo In (Select Distinct AssesseeNo From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & ")"
                Else
                    strDeleteQry = strDeleteQry & vbCrLf & "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeAssesseeNo'")(i)(1) & "] Where EmployeeAssesseeNo IN (Select Distinct AssesseeNo From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & ")"
                End If
            End If
        Next
        If strDeleteQry <> "" Then
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(strDeleteQry, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
        End If
        strDeleteQry = ""
        ' The EmployeeID batch matches on intEmployeeId rather than on the assessee number, and
        ' its subquery selects EmployeeId from EmployeeInfo.
        For i = 0 To DTTable.Tables(0).Select("ColumnName='EmployeeID'").Length - 1
            If blnDeleteAll = False Then
                If strDeleteQry = "" Then
                    If DTTable.Tables(0).Select("ColumnName='EmployeeID'")(i)("Table_name").ToString.Trim = "EmployeeInfo" Then
                        strDeleteQry = strDeleteQry & "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeID'")(i)(1) & "] Where EmployeeID=" & intEmployeeId.ToString & " And DeductorId = '" & intDeductorId.ToString & "'"
                    Else
                        strDeleteQry = strDeleteQry & "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeID'")(i)(1) & "] Where EmployeeID=" & intEmployeeId.ToString & ""
                    End If
                Else
                    If DTTable.Tables(0).Select("ColumnName='EmployeeID'")(i)("Table_name").ToString.Trim = "EmployeeInfo" Then
                        strDeleteQry = strDeleteQry & vbCrLf & "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeID'")(i)(1) & "] Where EmployeeID=" & intEmployeeId.ToString & " And DeductorId = '" & intDeductorId.ToString & "'"
                    Else
                        strDeleteQry = strDeleteQry & vbCrLf & "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeID'")(i)(1) & "] Where EmployeeID=" & intEmployeeId.ToString & ""
                    End If
                End If
            ElseIf DTTable.Tables(0).Select("ColumnName='EmployeeID'")(i)("Table_name").ToString.Trim <> "EmployeeInfo" Then
                If strDeleteQry = "" Then
                    strDeleteQry = "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeID'")(i)(1) & "] Where EmployeeID IN (Select Distinct EmployeeId From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & ")"
                Else
                    strDeleteQry = strDeleteQry & vbCrLf & "Delete From [" & DTTable.Tables(0).Select("ColumnName='EmployeeID'")(i)(1) & "] Where EmployeeID IN (Select Distinct EmployeeId From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & ")"
                End If
            End If
        Next
        ' The mapping cleanup and the final EmployeeInfo delete are added only when at least one
        ' table with an EmployeeID column was found.
        If strDeleteQry <> "" Then
            If blnDeleteAll = False Then
                ' Clears MappedTO and MappedFlag on rows that pointed at the deleted employee, so
                ' no row is left pointing at an id that is gone.
                strDeleteQry = strDeleteQry & vbCrLf & "Update [EmployeeInfo] Set MappedTO=Null, MappedFlag=Null Where MappedTO=" & intEmployeeId.ToString & ""
            Else
                ' The mapping reset runs before the EmployeeInfo delete in the same batch, because
                ' its subquery needs the deductor's EmployeeInfo rows to still exist.
                strDeleteQry = strDeleteQry & vbCrLf & "Update [EmployeeInfo] Set MappedTO=Null, MappedFlag=Null Where MappedTO IN (Select Distinct EmployeeId From EmployeeInfo Where DeductorId= '" & intDeductorId.ToString & "')"
                ' This is the only statement that uses the @DeductorId parameter. It deletes
                ' EmployeeInfo last, after every dependent table has been cleared through the
                ' subqueries.
                strDeleteQry = strDeleteQry & vbCrLf & "Delete From [EmployeeInfo] Where DeductorId=@DeductorId"
            End If
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(strDeleteQry, cnTpForms)
            ' The parameter is added in both modes. In single mode no statement refers to it.
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorId)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            sqlCmdTPForms = Nothing
        End If
        ' These detail tables are keyed by DeductorAssesseeNo rather than by any of the three
        ' searched columns. Delete-all clears every row for the organisation; single mode clears
        ' only the employee's rows.
        If blnDeleteAll = True Then
            strDeleteQry = "Delete From [Employee PFVPF Details] Where DeductorAssesseeNo =" & intOrganisationAssesseeNo.ToString
        Else
            strDeleteQry = "Delete From [Employee PFVPF Details] Where DeductorAssesseeNo =" & intOrganisationAssesseeNo.ToString & " And EmployeeID=" & intEmployeeId.ToString & ""
        End If

        If strDeleteQry <> "" Then
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(strDeleteQry, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
        End If
        If blnDeleteAll = True Then
            strDeleteQry = "Delete From [Employee ESIC Details] Where DeductorAssesseeNo =" & intOrganisationAssesseeNo.ToString
        Else
            strDeleteQry = "Delete From [Employee ESIC Details] Where DeductorAssesseeNo =" & intOrganisationAssesseeNo.ToString & " And EmployeeID=" & intEmployeeId.ToString & ""
        End If

        If strDeleteQry <> "" Then
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlClient.SqlCommand(strDeleteQry, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
        End If

        ' Reloads the list so the grid no longer shows the deleted employees. This step is skipped
        ' when an error jumps to ErrProc.
        LoadEmployeeList()
ExitProc:
        Cursor = Cursors.Default
        Exit Sub
' Logs the error under the name "DeleteEmployee". The third argument is True. Resume ExitProc then
' leaves through the cursor reset.
ErrProc:
        LogError(Err.Description, "DeleteEmployee", True)
        Resume ExitProc
    End Sub

End Class
