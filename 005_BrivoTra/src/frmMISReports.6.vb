' Fills the spread grid with one of four employee transfer reports (branch, department,
' designation or class/level), chosen by the index of the selected tree node. It sets up six
' columns and builds a query that joins employee records to the transfer log rows for one transfer
' event code. It can drop employees who have a valid leaving date, then orders rows by the form's
' sort flags. Rows are streamed from a reader into the grid, which grows as needed. Column
' visibility, widths, row height and font then come from the report structure dataset, with fixed
' defaults when it holds no matching entry.
Imports FarPoint.Win.Spread.Model
Imports TaxPro
Imports FarPoint.Win.Spread
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

Imports System.Drawing
Imports System.Web.Mail.SmtpMail
Imports EL
Imports SBLR


Partial Public Class frmMISReports


    Inherits System.Windows.Forms.Form

#Region "Tranfer Log"
    ''' <summary>
    ''' Relies on form-level state that other reports also use: StrSql, sqlCmdTPForms,
    ''' sqlReaderTPForms, the open connection cnTpForms and the deductor identifiers; the selected
    ''' tree node must have a parent node.
    ''' </summary>
    Private Sub LoadTransferLogs()
        Try
            lblReportHeading.Text = "Employee Transfer Report"
            sprSalaryIncrementDetails.Visible = True
            sprResult.Visible = False
            sprSalaryIncrementDetails_Sheet1.ColumnHeader.RowCount = 1

            ' Dropping to zero columns before setting six discards labels and settings left by
            ' whichever report used the grid before.
            sprSalaryIncrementDetails_Sheet1.Columns.Count = 0
            sprSalaryIncrementDetails_Sheet1.Columns.Count = 6

            sprSalaryIncrementDetails_Sheet1.Columns(0).Label = "Employee ID"
            ' Columns(0, 1) addresses the range of columns 0 through 1, so both Employee ID and
            ' Employee Name get auto filters.
            sprSalaryIncrementDetails_Sheet1.Columns(0, 1).AllowAutoFilter = True
            sprSalaryIncrementDetails_Sheet1.Columns(2).AllowAutoFilter = True
            sprSalaryIncrementDetails_Sheet1.Columns(1).Label = "Employee Name"
            sprSalaryIncrementDetails_Sheet1.Columns(2).Label = "Date"
            ' Merging identical adjacent cells in the ID and name columns lets an employee with
            ' several transfers show one ID and name beside several dated rows.
            sprSalaryIncrementDetails_Sheet1.Columns(0, 1).MergePolicy = MergePolicy.Always

            sprSalaryIncrementDetails_Sheet1.Columns(2).HorizontalAlignment = CellHorizontalAlignment.Center

            ' Clearing and then restoring ten rows empties old data while leaving a minimum
            ' visible grid when the query returns few or no rows.
            sprSalaryIncrementDetails_Sheet1.RowCount = 0
            sprSalaryIncrementDetails_Sheet1.RowCount = 10
            Dim strColumnName As String




            ' Node indexes 0 to 3 map to TransferEvent codes 1 to 4; each case also sets the
            ' heading and the labels for the original and revised value columns.
            Select Case TreeView1.SelectedNode.Index
                Case 0
                    lblReportHeading.Text = "Branch Transfer Report"
                    sprSalaryIncrementDetails_Sheet1.Columns(3).Label = "Original Branch"
                    sprSalaryIncrementDetails_Sheet1.Columns(4).Label = "Revised Branch"
                    StrSql = "Select (A.FirstName+' '+A.MiddleName+ ' '+A.LastName) as Name,A.EmpID,A.SrNo,B.* From [EmployeeInfo] A INNER JOIN " & _
                   " (Select EmployeeID,TrnsferDate,OriginalEvent,ChangedEvent,UserID From [Employee Transfer Log] Where TransferEvent=1 And DeductorAssesseeNo=@DeductorAssesseeNo) B " & _
                                       " On A.EmployeeID=B.EmployeeID Where A.DeductorID=@DeductorID"
                Case 1
                    lblReportHeading.Text = "Department Transfer Report"
                    sprSalaryIncrementDetails_Sheet1.Columns(3).Label = "Original Department"
                    sprSalaryIncrementDetails_Sheet1.Columns(4).Label = "Revised Department"
                    StrSql = "Select (A.FirstName+' '+A.MiddleName+ ' '+A.LastName) as Name,A.EmpID,A.SrNo,B.* From [EmployeeInfo] A INNER JOIN " & _
                   " (Select EmployeeID,TrnsferDate,OriginalEvent,ChangedEvent,UserID From [Employee Transfer Log] Where TransferEvent=2 And DeductorAssesseeNo=@DeductorAssesseeNo) B " & _
                                       " On A.EmployeeID=B.EmployeeID Where A.DeductorID=@DeductorID"
                Case 2
                    lblReportHeading.Text = "Designation Transfer Report"
                    sprSalaryIncrementDetails_Sheet1.Columns(3).Label = "Original Designation"
                    sprSalaryIncrementDetails_Sheet1.Columns(4).Label = "Revised Designation"
                    StrSql = "Select (A.FirstName+' '+A.MiddleName+ ' '+A.LastName) as Name,A.EmpID,A.SrNo,B.* From [EmployeeInfo] A INNER JOIN " & _
                   " (Select EmployeeID,TrnsferDate,OriginalEvent,ChangedEvent,UserID From [Employee Transfer Log] Where TransferEvent=3 And DeductorAssesseeNo=@DeductorAssesseeNo) B " & _
                                      " On A.EmployeeID=B.EmployeeID Where A.DeductorID=@DeductorID"
                Case 3
                    lblReportHeading.Text = "Class/Level/Category Transfer Report"
                    sprSalaryIncrementDetails_Sheet1.Columns(3).Label = "Original Class/Level"
                    sprSalaryIncrementDetails_Sheet1.Columns(4).Label = "Revised Class/Level"
                    StrSql = "Select (A.FirstName+' '+A.MiddleName+ ' '+A.LastName) as Name,A.EmpID,A.SrNo,B.* From [EmployeeInfo] A INNER JOIN " & _
                   " (Select EmployeeID,TrnsferDate,OriginalEvent,ChangedEvent,UserID From [Employee Transfer Log] Where TransferEvent=4 And DeductorAssesseeNo=@DeductorAssesseeNo) B " & _
                                      " On A.EmployeeID=B.EmployeeID Where A.DeductorID=@DeductorID"
            End Select

            If chkIncludeLeftEmployee.Checked = True Then
                StrSql = StrSql
            Else
                ' Leaving dates are stored as text and rearranged here before the date test; for
                ' example "25/12/2020" yields Right("25/12",2)="12", then "/"+"25"+"/"+"2020",
                ' giving "12/25/2020". Rows whose rebuilt value is not a valid date are kept,
                ' which excludes those who have left. The clause starts with And because every
                ' query above already ends in a Where clause.
                StrSql = StrSql & " And Isdate(Right(Left(A.LeavingDate,5),2)+'/'+Left(A.leavingdate,2)+'/'+Right(A.leavingdate,4)) <> 1 "
            End If

            sprSalaryIncrementDetails_Sheet1.Columns(5).Label = "Changed By"
            ' Sorting by employee code takes precedence over sorting by serial number; first name
            ' is the fallback when neither flag is set.
            If blnAlwaysSortEmployeeByCode = True Then
                StrSql = StrSql & " Order By A.EmpID"
            ElseIf blnSortEmployeeBySrNo = True Then
                StrSql = StrSql & " Order By A.SrNo"
            Else
                StrSql = StrSql & " order By A.FirstName "
            End If

            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorID", intDeductorId)
            ' A CommandTimeout of zero lets the query run without a time limit.
            sqlCmdTPForms.CommandTimeout = 0

            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            Dim intRowCount As Integer
            If sqlReaderTPForms.HasRows = True Then
                intRowCount = 0
                Do While sqlReaderTPForms.Read() = True
                    ' The grid grows once the row index reaches its last row, so one blank row
                    ' always stays at the bottom; with ten rows, reaching index 9 raises the count
                    ' to 11.
                    If intRowCount >= sprSalaryIncrementDetails_Sheet1.RowCount - 1 Then
                        sprSalaryIncrementDetails_Sheet1.RowCount = sprSalaryIncrementDetails_Sheet1.RowCount + 1
                    End If
                    ' Database nulls become empty strings so that no cell receives a DBNull value.
                    sprSalaryIncrementDetails_Sheet1.Cells(intRowCount, 0).Text = IIf(IsDBNull(sqlReaderTPForms("EmpID")) = True, "", sqlReaderTPForms("EmpID"))
                    sprSalaryIncrementDetails_Sheet1.Cells(intRowCount, 1).Text = IIf(IsDBNull(sqlReaderTPForms("Name")) = True, "", sqlReaderTPForms("Name"))
                    sprSalaryIncrementDetails_Sheet1.Cells(intRowCount, 2).Text = IIf(IsDBNull(sqlReaderTPForms("TrnsferDate")) = True, "", sqlReaderTPForms("TrnsferDate"))
                    sprSalaryIncrementDetails_Sheet1.Cells(intRowCount, 3).Text = IIf(IsDBNull(sqlReaderTPForms("OriginalEvent")) = True, "", sqlReaderTPForms("OriginalEvent"))
                    sprSalaryIncrementDetails_Sheet1.Cells(intRowCount, 4).Text = IIf(IsDBNull(sqlReaderTPForms("ChangedEvent")) = True, "", sqlReaderTPForms("ChangedEvent"))
                    sprSalaryIncrementDetails_Sheet1.Cells(intRowCount, 5).Text = IIf(IsDBNull(sqlReaderTPForms("UserID")) = True, "", sqlReaderTPForms("UserID"))

                    intRowCount = intRowCount + 1
                Loop
            End If
            sqlReaderTPForms.Close()


            ' Layout settings are keyed by the parent node index as ReportParentID and the
            ' selected node index as ReportID; a root node has no Parent, so this line throws, and
            ' the error is logged in the Catch block.
            If Not dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & "").Length = 0 Then
                For intCount As Integer = 0 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 1
                    strColumnName = sprSalaryIncrementDetails_Sheet1.Columns(intCount).Label
                    ' Layout rows are matched on the column's current header label, so the case
                    ' labels above must stay in step with the ColumnName values stored in the
                    ' dataset.
                    If Not dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And ColumnName='" & strColumnName & "'").Length = 0 Then
                        ' A null ColumnVisibleValue counts as false and hides the column. Columns
                        ' with no layout row keep whatever visibility and width they already have.
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And ColumnName='" & strColumnName & "'")(0)("ColumnVisibleValue")) = True, False, dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And ColumnName='" & strColumnName & "'")(0)("ColumnVisibleValue")) = True Then
                            sprSalaryIncrementDetails_Sheet1.Columns(intCount).Visible = True
                            ' A null stored width becomes 0, which leaves a visible but collapsed
                            ' column.
                            sprSalaryIncrementDetails_Sheet1.Columns(intCount).width() = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And ColumnName='" & strColumnName & "'")(0)("ColumnWidth")) = True, 0, dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And ColumnName='" & strColumnName & "'")(0)("ColumnWidth"))
                        Else
                            sprSalaryIncrementDetails_Sheet1.Columns(intCount).Visible = False
                        End If
                    End If
                Next
            Else
                ' Without a stored layout, columns 0 to 5 all get the preferred width calculated
                ' over the range of columns 0 to 4.
                sprSalaryIncrementDetails_Sheet1.Columns(0, 5).Width = sprSalaryIncrementDetails_Sheet1.Columns(0, 4).GetPreferredWidth
            End If


            If Not dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & "").Length = 0 Then

                ' Only a positive stored row height is used; null or zero falls back to 20.
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & "")(0)("ReportRowHeight")) = True, 0, dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & "")(0)("ReportRowHeight")) > 0 Then
                    sprSalaryIncrementDetails.ActiveSheet.Rows.Default.Height = dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & "")(0)("ReportRowHeight")
                Else
                    sprSalaryIncrementDetails.ActiveSheet.Rows.Default.Height = 20
                End If
                ' A positive stored font size keeps the grid's current font family and style and
                ' changes only the size; otherwise a 9-point default font is set.
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & "")(0)("ReportFont")) = True, 0, dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & "")(0)("ReportFont")) > 0 Then
                    sprSalaryIncrementDetails.Font = New Font(sprSalaryIncrementDetails.Font.Name, dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & "")(0)("ReportFont"), sprSalaryIncrementDetails.Font.Style, GraphicsUnit.Point, Byte.MinValue)
                Else
                    sprSalaryIncrementDetails.Font = New Font("Microsoft Sans Serif", 9, sprSalaryIncrementDetails.Font.Style, GraphicsUnit.Point, Byte.MinValue)
                End If
            Else
                ' The same 9-point font and 20-unit row height apply when no layout entry exists
                ' for this report.
                sprSalaryIncrementDetails.Font = New Font("Microsoft Sans Serif", 9, sprSalaryIncrementDetails.Font.Style, GraphicsUnit.Point, Byte.MinValue)
                sprSalaryIncrementDetails.ActiveSheet.Rows.Default.Height = 20
            End If
        Catch Ex As Exception
            ' Errors are logged under this method's name; Exit Sub still runs the Finally block.
            LogError(Ex.Message, "LoadTransferLogs", True) : Exit Sub
        Finally
            ' Clearing the shared query text and command stops the next report from reusing them,
            ' and the reader is closed here because an exception can skip the Close call above.
            StrSql = "" : sqlCmdTPForms = Nothing : If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
