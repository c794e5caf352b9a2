' Reloads one employee's optional details from four database tables into the form's grids, using
' the assessee number and the employee ID held on TPFormMain. It first empties the blood-group box
' and five grids, then runs one parameterised query per table, one after another, through the
' command, reader and connection fields shared on TPFormMain. Each reader is closed before the
' next query starts. Each record fills the next grid row, NULL columns show as empty text, and a
' grid gains rows when there are more records than rows. Any error is logged, and control then
' goes to the shared cleanup that drops the command and closes the reader.
Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    Private Sub LoadEmployeeOptionalInfo()
        ' Any runtime error jumps to ErrorHandler, and nothing is rolled back, so grids filled
        ' before the failure keep their new data.
        On Error GoTo ErrorHandler

        Dim intCounter As Integer
        blnMaterialSuppliedChanged = False
        ' An index of -1 leaves no selection, so the box stays blank when the employee has no
        ' emergency-contact record.
        cboBloodGroup.SelectedIndex = -1
        ' Each grid is emptied only as far as its non-empty rows, and the rows themselves are
        ' kept. Row counts therefore carry over from the previous employee, and the growth checks
        ' below only add rows when more are needed.
        sprEducationalInfo_Sheet1.ClearRange(0, 0, sprEducationalInfo_Sheet1.NonEmptyRowCount, sprEducationalInfo_Sheet1.ColumnCount, True)
        sprPreviousEmployementDetails_Sheet1.ClearRange(0, 0, sprPreviousEmployementDetails_Sheet1.NonEmptyRowCount, sprPreviousEmployementDetails_Sheet1.NonEmptyColumnCount, True)
        sprEmergencyInfo_Sheet1.ClearRange(0, 0, sprEmergencyInfo_Sheet1.NonEmptyRowCount, sprEmergencyInfo_Sheet1.NonEmptyColumnCount, True)
        sprTrainingDetails_Sheet1.ClearRange(0, 0, sprTrainingDetails_Sheet1.NonEmptyRowCount, sprTrainingDetails_Sheet1.ColumnCount, True)
        ' The material-supplied grid is emptied here but not refilled anywhere in this method.
        sprMaterialSuppli_Sheet1.ClearRange(0, 0, sprMaterialSuppli_Sheet1.NonEmptyRowCount, sprMaterialSuppli_Sheet1.ColumnCount, True)

        TPFormMain.StrSql = "Select * From [Employee Education Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID"
        TPFormMain.CheckDatabaseConnection()
        TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
        TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
        TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", TPFormMain.intEmployeeId)
        ' This reader stays open on the shared connection until it is closed below, and ADO.NET
        ' allows only one open reader per connection by default.
        TPFormMain.sqlReaderTPForms = TPFormMain.sqlCmdTPForms.ExecuteReader
        If TPFormMain.sqlReaderTPForms.HasRows Then
            intCounter = 0
            Do While TPFormMain.sqlReaderTPForms.Read
                ' A row is added only when the record index reaches the row count. For example, a
                ' sheet with 3 rows gets AddRows(3, 1) for the fourth record, which creates row
                ' index 3 before its cells are written.
                If intCounter >= sprEducationalInfo_Sheet1.RowCount Then sprEducationalInfo_Sheet1.AddRows(intCounter, 1)
                ' IIf evaluates both branches, so the column is read even when it is NULL.
                ' IsDBNull turns a database NULL into an empty string before it reaches the cell.
                sprEducationalInfo_Sheet1.Cells(intCounter, 0).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("DegereeName")), "", TPFormMain.sqlReaderTPForms.Item("DegereeName"))
                sprEducationalInfo_Sheet1.Cells(intCounter, 1).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("InstitutionName")), "", TPFormMain.sqlReaderTPForms.Item("InstitutionName"))
                sprEducationalInfo_Sheet1.Cells(intCounter, 2).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("Subject")), "", TPFormMain.sqlReaderTPForms.Item("Subject"))
                sprEducationalInfo_Sheet1.Cells(intCounter, 3).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("Year")), "", TPFormMain.sqlReaderTPForms.Item("Year"))
                sprEducationalInfo_Sheet1.Cells(intCounter, 4).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("Percentage")), "", TPFormMain.sqlReaderTPForms.Item("Percentage"))
                sprEducationalInfo_Sheet1.Cells(intCounter, 5).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("Division")), "", TPFormMain.sqlReaderTPForms.Item("Division"))
                intCounter = intCounter + 1
            Loop
        End If
        ' The reader must be closed here, otherwise the next ExecuteReader on the same connection
        ' would fail and control would go to ErrorHandler.
        TPFormMain.sqlReaderTPForms.Close()

        TPFormMain.StrSql = "Select * From [Employee Previous Employement Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID"
        TPFormMain.CheckDatabaseConnection()
        TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
        TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
        TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", TPFormMain.intEmployeeId)
        TPFormMain.sqlReaderTPForms = TPFormMain.sqlCmdTPForms.ExecuteReader
        If TPFormMain.sqlReaderTPForms.HasRows Then
            intCounter = 0
            Do While TPFormMain.sqlReaderTPForms.Read
                ' Grows the same way as the education grid, one row at a time, at the index about
                ' to be written.
                If intCounter >= sprPreviousEmployementDetails_Sheet1.RowCount Then sprPreviousEmployementDetails_Sheet1.AddRows(intCounter, 1)
                sprPreviousEmployementDetails_Sheet1.Cells(intCounter, 0).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("OrganisationName")), "", TPFormMain.sqlReaderTPForms.Item("OrganisationName"))
                sprPreviousEmployementDetails_Sheet1.Cells(intCounter, 1).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("JoiningDate")), "", TPFormMain.sqlReaderTPForms.Item("JoiningDate"))
                sprPreviousEmployementDetails_Sheet1.Cells(intCounter, 2).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("LeavingDate")), "", TPFormMain.sqlReaderTPForms.Item("LeavingDate"))
                sprPreviousEmployementDetails_Sheet1.Cells(intCounter, 3).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("Disignation")), "", TPFormMain.sqlReaderTPForms.Item("Disignation"))
                sprPreviousEmployementDetails_Sheet1.Cells(intCounter, 4).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("Salary")), "", TPFormMain.sqlReaderTPForms.Item("Salary"))
                sprPreviousEmployementDetails_Sheet1.Cells(intCounter, 5).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("ReasonForLeavingTheService")), "", TPFormMain.sqlReaderTPForms.Item("ReasonForLeavingTheService"))
                sprPreviousEmployementDetails_Sheet1.Cells(intCounter, 6).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("Remarks")), "", TPFormMain.sqlReaderTPForms.Item("Remarks"))
                intCounter = intCounter + 1
            Loop
        End If
        TPFormMain.sqlReaderTPForms.Close()

        TPFormMain.StrSql = "Select * From [Employee Emergency Contact Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID"
        TPFormMain.CheckDatabaseConnection()
        TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
        TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
        TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", TPFormMain.intEmployeeId)
        TPFormMain.sqlReaderTPForms = TPFormMain.sqlCmdTPForms.ExecuteReader
        If TPFormMain.sqlReaderTPForms.HasRows Then
            intCounter = 0
            Do While TPFormMain.sqlReaderTPForms.Read
                If intCounter >= sprEmergencyInfo_Sheet1.RowCount Then sprEmergencyInfo_Sheet1.AddRows(intCounter, 1)
                sprEmergencyInfo_Sheet1.Cells(intCounter, 0).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("PersonName")), "", TPFormMain.sqlReaderTPForms.Item("PersonName"))
                sprEmergencyInfo_Sheet1.Cells(intCounter, 1).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("PersonPhNo")), "", TPFormMain.sqlReaderTPForms.Item("PersonPhNo"))
                sprEmergencyInfo_Sheet1.Cells(intCounter, 2).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("PersonAddr")), "", TPFormMain.sqlReaderTPForms.Item("PersonAddr"))
                ' This runs for every contact record, so when there are several contacts the blood
                ' group from the last record read is the one shown.
                cboBloodGroup.Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("EmployeeBloodGroup")), "", TPFormMain.sqlReaderTPForms.Item("EmployeeBloodGroup"))
                intCounter = intCounter + 1
            Loop
        End If
        TPFormMain.sqlReaderTPForms.Close()

        TPFormMain.StrSql = "Select * From [Employee Training Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID Order By TrainingPeriod"
        TPFormMain.CheckDatabaseConnection()
        TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
        TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
        TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", TPFormMain.intEmployeeId)
        ' A timeout of 0 makes the command wait with no time limit.
        TPFormMain.sqlCmdTPForms.CommandTimeout = 0
        ' Records come back ordered by TrainingPeriod, so grid rows follow that order.
        TPFormMain.sqlReaderTPForms = TPFormMain.sqlCmdTPForms.ExecuteReader
        If TPFormMain.sqlReaderTPForms.HasRows = True Then
            intCounter = 0
            Do While TPFormMain.sqlReaderTPForms.Read
                ' Unlike the other grids, this one grows when the index reaches the last row,
                ' which always leaves one empty row at the bottom. For example, with RowCount 5,
                ' the record at index 4 raises RowCount to 6.
                If intCounter >= sprTrainingDetails_Sheet1.RowCount - 1 Then sprTrainingDetails_Sheet1.RowCount += 1
                sprTrainingDetails_Sheet1.Cells(intCounter, 0).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("TrainingPeriod")), "", TPFormMain.sqlReaderTPForms.Item("TrainingPeriod"))
                sprTrainingDetails_Sheet1.Cells(intCounter, 1).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("Institute")), "", TPFormMain.sqlReaderTPForms.Item("Institute"))
                sprTrainingDetails_Sheet1.Cells(intCounter, 2).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms.Item("NatureOfTraining")), "", TPFormMain.sqlReaderTPForms.Item("NatureOfTraining"))
                intCounter = intCounter + 1
            Loop
        End If
        TPFormMain.sqlReaderTPForms.Close()
' Both the normal path and the error path (through Resume) reach this cleanup, so the shared
' fields are reset in both cases.
ExitFunction:
        TPFormMain.StrSql = Nothing
        TPFormMain.sqlCmdTPForms = Nothing
        ' After a normal run the reader is already closed, and calling Close again has no effect.
        ' After an error part-way through a query, this is where the open reader gets closed.
        If Not TPFormMain.sqlReaderTPForms Is Nothing Then TPFormMain.sqlReaderTPForms.Close()
        Exit Sub
ErrorHandler:
        ' Logs the error description together with the fixed label "frmAI -
        ' LoadEmployeeOptionalInfo", then resumes at the cleanup instead of letting the error
        ' reach the caller.
        Call Errors.LogError(Err.Description, "frmAI - LoadEmployeeOptionalInfo", True)
        Resume ExitFunction
    End Sub


End Class
