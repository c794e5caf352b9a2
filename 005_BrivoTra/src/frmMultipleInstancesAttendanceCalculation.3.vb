' Fills the monthly attendance grid for the chosen date range, optionally narrowed by branch and
' department. One query joins employee details to their daily attendance rows. Each distinct
' employee then gets a block of four labelled rows: working hours, extra hours, attendance status
' and request. The date columns of that block are filled from matching attendance records, and
' non-numeric status codes are coloured from dsAttendanceCode. Errors are logged, and the Finally
' block resets shared query fields and the cursor.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class frmMultipleInstancesAttendanceCalculation
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads intDeductorAssesseeNo, intDeductorId, blnAlwaysSortEmployeeByCode and the form's
    ''' filter controls. It expects the date columns' Tag values and dsAttendanceCode to be set
    ''' before it runs.
    ''' </summary>
    Private Sub LoadMonthlyRegister()
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As DataSet
        Dim dt As DataTable
        Dim i As Integer, j As Integer
        Dim strFilter As String
        Dim strColorCode As String
        Try
            ' Setting the count to 0 first discards every cell from an earlier load. The grid then
            ' restarts with 50 empty rows, which grow on demand below.
            sprMonthlyRegister_Sheet1.RowCount = 0
            sprMonthlyRegister_Sheet1.RowCount = 50
            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            dt = New DataTable
            ' Dates are compared as text in style 112 (yyyyMMdd), which sorts in date order. The
            ' parameters are formatted the same way so both sides match.
            StrSql = "Select EmployeeID as MasterID,EmpID,FirstName,MiddleName,LastName,B.* From [EmployeeInfo] " _
                     & "INNER JOIN  (Select EmployeeID as AttID ,AttendanceDate,TotalWorkinhHr,ExtraWorkingHr," _
                     & "AttendanceStatus,ApproveReqCode,RequestID,AttendanceCodeID From [Daily Attendance Register] " _
                     & "Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " _
                     & "Convert(nvarchar(8),AttendanceDate,112)>=@DateFrom And  " _
                     & "Convert(nvarchar(8),AttendanceDate,112)<=@DateTo) B On EmployeeID=B.AttID " _
                     & "Where DeductorID=" & intDeductorId.ToString & " "

            ' Index 0 adds no condition, so only a later selection narrows the query. Both sides
            ' go through upper case, so the match ignores case.
            If cboBranch.SelectedIndex > 0 Then
                StrSql = StrSql & " And  Upper(Branch)=@Branch"
            End If
            If cboDepartment.SelectedIndex > 0 Then
                StrSql = StrSql & " And Upper(Department)=@Department"
            End If

            ' The order chosen here also sets the order of employee blocks in the grid. The
            ' distinct-ID table below keeps rows in the order they first appear.
            If blnAlwaysSortEmployeeByCode Then
                StrSql = StrSql & " Order By EmpID"
            Else
                StrSql = StrSql & " Order By FirstName,MiddleName,LastName"
            End If

            ' Replaces the adapter created earlier with one bound to the finished SQL text and the
            ' shared connection.
            da = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            ' DateValue parses the masked text. If the text is not a valid date it throws, and the
            ' Catch handler logs it, so nothing is filled.
            da.SelectCommand.Parameters.AddWithValue("@DateFrom", Format(DateValue(mskDateFrom.Text), "yyyyMMdd"))
            da.SelectCommand.Parameters.AddWithValue("@DateTo", Format(DateValue(mskDateTo.Text), "yyyyMMdd"))
            If cboBranch.SelectedIndex > 0 Then
                da.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            End If
            If cboDepartment.SelectedIndex > 0 Then
                da.SelectCommand.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
            End If
            da.Fill(ds, "MonthlyRegister")
            ' Gives one row per employee, so each employee gets one four-row block, however many
            ' attendance days they have.
            dt = ds.Tables(0).DefaultView.ToTable(True, "MasterID")
            j = 0
            For i = 0 To dt.Rows.Count - 1
                strFilter = "MasterID=" & dt.Rows(i).Item("MasterID").ToString & ""
                ' Keeps at least one spare row below the row being written. For example, with
                ' RowCount 50 and j = 49, the test 49 >= 49 raises RowCount to 51.
                If j >= sprMonthlyRegister_Sheet1.RowCount - 1 Then
                    sprMonthlyRegister_Sheet1.RowCount = sprMonthlyRegister_Sheet1.RowCount + 1
                End If
                ' Select(strFilter)(0) always finds a row here, because the ID came from this same
                ' table. Null code or name parts become empty text.
                sprMonthlyRegister_Sheet1.Cells(j, 0).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("EmpID")), "", ds.Tables(0).Select(strFilter)(0).Item("EmpID"))
                sprMonthlyRegister_Sheet1.Cells(j, 1).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("FirstName")), "", ds.Tables(0).Select(strFilter)(0).Item("FirstName"))
                ' Builds "First Middle Last". Trimming each stage stops empty parts from leaving
                ' spaces at the ends.
                sprMonthlyRegister_Sheet1.Cells(j, 1).Text = Trim(sprMonthlyRegister_Sheet1.Cells(j, 1).Text) + Space(1) + IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("MiddleName")), "", ds.Tables(0).Select(strFilter)(0).Item("MiddleName"))
                sprMonthlyRegister_Sheet1.Cells(j, 1).Text = Trim(sprMonthlyRegister_Sheet1.Cells(j, 1).Text + Space(1) + IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("LastName")), "", ds.Tables(0).Select(strFilter)(0).Item("LastName")))
                ' intCnt marks the first of this employee's four rows. The date loop returns to it
                ' for every column.
                With sprMonthlyRegister_Sheet1
                    'Row 0 Total Working Hr 0
                    Dim intCnt As Integer = j

                    'Total Working Hr
                    .Cells(j, 2).Text = "Working Hr(s)."
                    ' Each of the four rows repeats the code and name, so every row reads on its
                    ' own.
                    .Cells(j, 0).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("EmpID")), "", ds.Tables(0).Select(strFilter)(0).Item("EmpID"))
                    .Cells(j, 1).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("FirstName")), "", ds.Tables(0).Select(strFilter)(0).Item("FirstName"))
                    .Cells(j, 1).Text = Trim(.Cells(j, 1).Text) + Space(1) + IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("MiddleName")), "", ds.Tables(0).Select(strFilter)(0).Item("MiddleName"))
                    .Cells(j, 1).Text = Trim(.Cells(j, 1).Text + Space(1) + IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("LastName")), "", ds.Tables(0).Select(strFilter)(0).Item("LastName")))
                    j = j + 1
                    'Row 1 Extra Working Hr 0
                    If j >= sprMonthlyRegister_Sheet1.RowCount - 1 Then
                        sprMonthlyRegister_Sheet1.RowCount = sprMonthlyRegister_Sheet1.RowCount + 1
                    End If

                    'Extra Working Hr
                    .Cells(j, 2).Text = "Extra Working Hr(s)."
                    .Cells(j, 0).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("EmpID")), "", ds.Tables(0).Select(strFilter)(0).Item("EmpID"))
                    .Cells(j, 1).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("FirstName")), "", ds.Tables(0).Select(strFilter)(0).Item("FirstName"))
                    .Cells(j, 1).Text = Trim(.Cells(j, 1).Text) + Space(1) + IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("MiddleName")), "", ds.Tables(0).Select(strFilter)(0).Item("MiddleName"))
                    .Cells(j, 1).Text = Trim(.Cells(j, 1).Text + Space(1) + IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("LastName")), "", ds.Tables(0).Select(strFilter)(0).Item("LastName")))
                    j = j + 1

                    'Row 2 Att Status 0
                    If j >= sprMonthlyRegister_Sheet1.RowCount - 1 Then
                        sprMonthlyRegister_Sheet1.RowCount = sprMonthlyRegister_Sheet1.RowCount + 1
                    End If

                    'Attendance Status
                    .Cells(j, 2).Text = "Att.Status"
                    .Cells(j, 0).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("EmpID")), "", ds.Tables(0).Select(strFilter)(0).Item("EmpID"))
                    .Cells(j, 1).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("FirstName")), "", ds.Tables(0).Select(strFilter)(0).Item("FirstName"))
                    .Cells(j, 1).Text = Trim(.Cells(j, 1).Text) + Space(1) + IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("MiddleName")), "", ds.Tables(0).Select(strFilter)(0).Item("MiddleName"))
                    .Cells(j, 1).Text = Trim(.Cells(j, 1).Text + Space(1) + IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("LastName")), "", ds.Tables(0).Select(strFilter)(0).Item("LastName")))
                    j = j + 1
                    'Row 3 Request 0
                    If j >= sprMonthlyRegister_Sheet1.RowCount - 1 Then
                        sprMonthlyRegister_Sheet1.RowCount = sprMonthlyRegister_Sheet1.RowCount + 1
                    End If

                    'Request
                    .Cells(j, 2).Text = "Request"
                    .Cells(j, 0).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("EmpID")), "", ds.Tables(0).Select(strFilter)(0).Item("EmpID"))
                    .Cells(j, 1).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("FirstName")), "", ds.Tables(0).Select(strFilter)(0).Item("FirstName"))
                    .Cells(j, 1).Text = Trim(.Cells(j, 1).Text) + Space(1) + IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("MiddleName")), "", ds.Tables(0).Select(strFilter)(0).Item("MiddleName"))
                    .Cells(j, 1).Text = Trim(.Cells(j, 1).Text + Space(1) + IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("LastName")), "", ds.Tables(0).Select(strFilter)(0).Item("LastName")))

                    Dim k As Integer
                    ' Columns 3 up to the second-to-last are treated as date columns, each with
                    ' its date in Tag. The last column is not filled here.
                    For k = 3 To .ColumnCount - 2
                        ' The filter now adds the column's date, so it matches this employee's
                        ' record for that one day.
                        strFilter = "MasterID=" & dt.Rows(i).Item("MasterID").ToString & " And AttendanceDate='" & CDate(.Columns(k).Tag) & "'"
                        ' Restarts at the block's first row, so the four values for this date land
                        ' in the four rows of the block.
                        j = intCnt

                        ' When there is no record for the date, all four cells in that column stay
                        ' blank.
                        If ds.Tables(0).Select(strFilter).Length > 0 Then
                            ' A null value shows 0 instead of an empty cell.
                            .Cells(j, k).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("TotalWorkinhHr")), 0, ds.Tables(0).Select(strFilter)(0).Item("TotalWorkinhHr"))
                            j = j + 1

                            .Cells(j, k).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("ExtraWorkingHr")), 0, ds.Tables(0).Select(strFilter)(0).Item("ExtraWorkingHr"))
                            j = j + 1

                            .Cells(j, k).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("AttendanceStatus")), 0, ds.Tables(0).Select(strFilter)(0).Item("AttendanceStatus"))
                            ' Only non-blank, non-numeric status text is treated as a code that
                            ' may carry a colour.
                            If Trim(.Cells(j, k).Text) <> "" And IsNumeric(.Cells(j, k).Text) = False Then
                                ' Looks up the colour by AttendanceCodeID, using 0 when the ID is
                                ' null. The (0) index needs a matching row in dsAttendanceCode, or
                                ' the Catch handler takes over.
                                strColorCode = IIf(IsDBNull(dsAttendanceCode.Tables(0).Select("AttCodeID=" & IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("AttendanceCodeID")), 0, ds.Tables(0).Select(strFilter)(0).Item("AttendanceCodeID")).ToString)(0).Item("AttCodeColor")), "", dsAttendanceCode.Tables(0).Select("AttCodeID=" & IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("AttendanceCodeID")), 0, ds.Tables(0).Select(strFilter)(0).Item("AttendanceCodeID")).ToString)(0).Item("AttCodeColor"))
                                If Trim(strColorCode) <> "" Then
                                    ' The colour is stored as integer text. It is parsed as Int64
                                    ' and narrowed to Int32, which FromArgb reads as packed ARGB.
                                    ' Values outside the Int32 range overflow in CInt and are
                                    ' caught.
                                    .Cells(j, k).BackColor = Color.FromArgb(CInt(Convert.ToInt64(strColorCode)))
                                End If
                            End If
                            j = j + 1

                            .Cells(j, k).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0).Item("ApproveReqCode")), 0, ds.Tables(0).Select(strFilter)(0).Item("ApproveReqCode"))
                        End If
                    Next
                    ' Moves j past the four rows, so the next employee's block starts directly
                    ' below.
                    j = intCnt + 4
                End With
            Next

        Catch ex As Exception
            ' Errors go to the log rather than propagating, so the grid keeps whatever rows were
            ' filled before the failure.
            LogError(ex.Message, "LoadMonthlyRegister", True)
        Finally
            ' Clears the shared query fields and closes the shared reader if one is set. These are
            ' form-level fields, so leaving them set could affect later loads.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub



End Class
