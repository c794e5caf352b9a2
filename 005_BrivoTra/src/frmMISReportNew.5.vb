' Two menu handlers of the MIS report form that fill the shared sheet sprReport_Sheet1. The
' transfer report lays out fixed columns, loads this deductor's transfer rows joined to employee
' records, sorts them by the saved report structure or a default key, and turns previous-deductor
' numbers into names from DeductorInfo. It then applies saved visibility and widths per column.
' Both handlers set ParentTag and ChildTag first, because every dsReportStructure lookup filters
' on that pair.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Data.SqlTypes

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the report of employees who came in by transfer mode 2, reading
    ''' chkIncludeLeftEmployee at click time to decide whether employees who have left are kept.
    ''' </summary>
    Private Sub EmployeesJoinedFromOtherEmployerToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeesJoinedFromOtherEmployerToolStripMenuItem1.Click
        Dim intCtr As Integer
        Dim dsList As New DataSet
        Dim dsList1 As New DataSet
        Dim daList As New SqlClient.SqlDataAdapter
        Dim daList1 As New SqlClient.SqlDataAdapter

        ' The drop-down tag and this item's tag together pick this report's rows in
        ' dsReportStructure for sorting and column layout below.
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = EmployeesJoinedFromOtherEmployerToolStripMenuItem1.Tag
        Cursor = Cursors.WaitCursor
        Call FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = True
        Call ReportHeaderPanelSetting("List Of Employees who joinied from other Employer")

        'Setting Properties of Report Spread Sheet
        With sprReport_Sheet1
            ' Setting the count to zero first drops any rows left by an earlier report, then 30
            ' blank rows are made; the fill loop adds more one at a time when needed.
            .RowCount = 0
            .RowCount = 30
            .ColumnCount = 0
            .ColumnCount = 20
            .ColumnHeader.RowCount = 1
            .ColumnHeader.Visible = True
            .RowHeader.Visible = False
            .Columns(0).Label = "Employee ID."
            .Columns(0).Tag = "EmpID"
            .Columns(1).Label = "Employee Name"
            .Columns(1).Tag = "FirstName"
            .Columns(2).Label = "Previous Employer"
            .Columns(2).AllowAutoFilter = True
            .Columns(3).Label = "Previous Branch"
            .Columns(3).AllowAutoFilter = True
            .Columns(3).Tag = "PreviousBranch"
            .Columns(4).Label = "Transfer Date"
            .Columns(4).Tag = "TransferDate"
            .Columns(5).Label = "Transfered To"
            .Columns(5).AllowAutoFilter = True
            .Columns(5).Tag = "Branch"
            .Columns(6).Label = "Department"
            .Columns(6).Tag = "Department"
            .Columns(6).AllowAutoFilter = True
            .Columns(7).Label = "Designation"
            .Columns(7).AllowAutoFilter = True
            .Columns(7).Tag = "Designation"
            .Columns(8).Label = "Class"
            .Columns(8).AllowAutoFilter = True
            .Columns(8).Tag = "Class"
            .Columns(9).Label = "Joining Date"
            .Columns(9).Tag = "JoinDate"
            .Columns(10).Label = "Address 1"
            .Columns(10).Tag = "Address1"
            .Columns(11).Label = "Address 2"
            .Columns(11).Tag = "Address2"
            .Columns(12).Label = "Address 3"
            .Columns(12).Tag = "Address3"
            .Columns(13).Label = "City"
            .Columns(13).Tag = "City"
            .Columns(13).AllowAutoFilter = True
            .Columns(14).Label = "District"
            .Columns(14).AllowAutoFilter = True
            .Columns(14).Tag = "District"
            .Columns(15).Label = "State"
            .Columns(15).AllowAutoFilter = True
            .Columns(15).Tag = "State"
            .Columns(16).Label = "Ph. No"
            .Columns(16).Tag = "PhoneNo"
            ' Cuts the sheet back to the 17 columns set up above (indexes 0 to 16), so columns 17
            ' to 19 do not remain.
            .ColumnCount = 17
        End With

        strOrderBy = ""
        ' Takes transfer rows with mode 2 and a non-blank transfer date for employees of the
        ' current intDeductorId; both tables are returned with all their columns, and the fill
        ' loop reads them by name.
        StrSql = "Select A.*,B.* From [Employee Transfer Details] A,[EmployeeInfo] B Where A.EmployeeId=B.EmployeeId And  B.DeductorId=" & intDeductorId.ToString & " And A.TransferDate Is Not Null And A.TransferDate <> ' '  And A.TranssferMode=2 "
        ' When the box is unchecked, only rows whose LeavingDate is null, empty or the all-blank
        ' date pattern stay, so employees with any other leaving date are dropped.
        If chkIncludeLeftEmployee.Checked = True Then
            StrSql = StrSql
        Else
            StrSql &= " And (A.LeavingDate Is Null Or A.LeavingDate = '' Or   A.LeavingDate = '  /  /    ')"
        End If


        ' Saved sort columns are taken in SortingOrder order, and entries whose DBColumnName is
        ' null, empty or "Previous Employer" are skipped; with EmpID at order 1 and City at order
        ' 2 the result is " Order By EmpID, City".
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC").Length > 0 Then
            Dim j As Integer
            For j = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC").Length - 1
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And  SortOn = 1 ", "SortingOrder ASC")(j).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And  SortOn = 1 ", "SortingOrder ASC")(j).Item("DBColumnName")) <> "" And IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And  SortOn = 1 ", "SortingOrder ASC")(j).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And  SortOn = 1 ", "SortingOrder ASC")(j).Item("DBColumnName")) <> "Previous Employer" Then
                If strOrderBy = "" Then
                    strOrderBy = " Order By " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(j).Item("DBColumnName")
                Else
                    strOrderBy = strOrderBy + ", " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(j).Item("DBColumnName")

                End If
                End If
            Next
        End If

        ' With no saved sort, blnAlwaysSortEmployeeByCode wins over blnSortEmployeeBySrNo, and
        ' first name is the fallback; TransferDate breaks ties in each case.
        If strOrderBy <> "" Then
            StrSql &= strOrderBy
        Else
            If blnAlwaysSortEmployeeByCode Then
                StrSql &= " Order By B.EmpID,A.TransferDate"
            Else
                If blnSortEmployeeBySrNo Then
                    StrSql &= " Order By B.SrNo,A.TransferDate"
                Else
                    StrSql &= " Order By B.FirstName,A.TransferDate"
                End If
            End If

        End If
        ' Called before each adapter is built on cnTpForms, here and again before the DeductorInfo
        ' query.
        CheckDatabaseConnection()
        Dim daEmployeeEmployer As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        daEmployeeEmployer.Fill(dsList, "EmployeeDetails")

        ' The whole DeductorInfo list is loaded once and only when there are rows, then searched
        ' in memory for each row's previous deductor.
        If dsList.Tables(0).Rows.Count > 0 Then
            StrSql = "Select FirstName,MIddleName,Lastname,AssesseeNo From [DeductorInfo]"

            CheckDatabaseConnection()
            Dim daDeductorInfo As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            daDeductorInfo.Fill(dsList1, "DeductorList")
            For intCtr = 0 To dsList.Tables(0).Rows.Count - 1
                ' Rows past the preset 30 are added one by one, so the sheet ends with at least 30
                ' rows even for short results.
                If intCtr >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount += 1
                ' The cell shows EmpID, while its Tag keeps the EmployeeID key used in the join.
                sprReport_Sheet1.Cells(intCtr, 0).Tag = dsList.Tables(0).Rows(intCtr).Item("EmployeeID")
                sprReport_Sheet1.Cells(intCtr, 0).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("EmpID")), "", dsList.Tables(0).Rows(intCtr).Item("EmpID"))
                sprReport_Sheet1.Cells(intCtr, 1).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("FirstName")), "", dsList.Tables(0).Rows(intCtr).Item("FirstName"))
                ' Name parts are joined with single spaces and only the ends are trimmed; first F,
                ' middle M and a null last name give "F M " and then "F M".
                sprReport_Sheet1.Cells(intCtr, 1).Text = sprReport_Sheet1.Cells(intCtr, 1).Text + Space(1) + IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("MiddleName")), "", dsList.Tables(0).Rows(intCtr).Item("MiddleName"))
                sprReport_Sheet1.Cells(intCtr, 1).Text = sprReport_Sheet1.Cells(intCtr, 1).Text + Space(1) + IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("LastName")), "", dsList.Tables(0).Rows(intCtr).Item("LastName"))
                sprReport_Sheet1.Cells(intCtr, 1).Text = Trim(sprReport_Sheet1.Cells(intCtr, 1).Text)
                sprReport_Sheet1.Cells(intCtr, 5).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("Branch")), "", dsList.Tables(0).Rows(intCtr).Item("Branch"))
                sprReport_Sheet1.Cells(intCtr, 6).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("Department")), "", dsList.Tables(0).Rows(intCtr).Item("Department"))
                sprReport_Sheet1.Cells(intCtr, 7).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("Designation")), "", dsList.Tables(0).Rows(intCtr).Item("Designation"))
                sprReport_Sheet1.Cells(intCtr, 8).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("Class")), "", dsList.Tables(0).Rows(intCtr).Item("Class"))
                sprReport_Sheet1.Cells(intCtr, 9).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("JoinDate")), "", dsList.Tables(0).Rows(intCtr).Item("JoinDate"))
                sprReport_Sheet1.Cells(intCtr, 10).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("Address1")), "", dsList.Tables(0).Rows(intCtr).Item("Address1"))
                sprReport_Sheet1.Cells(intCtr, 11).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("Address2")), "", dsList.Tables(0).Rows(intCtr).Item("Address2"))
                sprReport_Sheet1.Cells(intCtr, 12).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("Address3")), "", dsList.Tables(0).Rows(intCtr).Item("Address3"))
                sprReport_Sheet1.Cells(intCtr, 13).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("City")), "", dsList.Tables(0).Rows(intCtr).Item("City"))
                sprReport_Sheet1.Cells(intCtr, 14).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("District")), "", dsList.Tables(0).Rows(intCtr).Item("District"))
                sprReport_Sheet1.Cells(intCtr, 15).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("State")), "", dsList.Tables(0).Rows(intCtr).Item("State"))
                sprReport_Sheet1.Cells(intCtr, 16).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("STDCode")), "", dsList.Tables(0).Rows(intCtr).Item("STDCode"))
                ' With STDCode 022, PhoneNo 2345 and CellNo 98 this yields "022 - 2345" and then
                ' "022 - 2345 , 98"; with no STDCode the text starts with a space, as in " 2345 ,
                ' 98".
                sprReport_Sheet1.Cells(intCtr, 16).Text = IIf(Trim(sprReport_Sheet1.Cells(intCtr, 16).Text) <> "", sprReport_Sheet1.Cells(intCtr, 16).Text & " -", "") + Space(1) + IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("PhoneNo")), "", dsList.Tables(0).Rows(intCtr).Item("PhoneNo"))
                sprReport_Sheet1.Cells(intCtr, 16).Text = IIf(Trim(sprReport_Sheet1.Cells(intCtr, 16).Text) <> "", sprReport_Sheet1.Cells(intCtr, 16).Text & " ,", "") + Space(1) + IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("CellNo")), "", dsList.Tables(0).Rows(intCtr).Item("CellNo"))
                ' PreviousDeductor holds an AssesseeNo, which is matched unquoted against
                ' DeductorInfo; when no row matches, the raw number stays in the cell.
                sprReport_Sheet1.Cells(intCtr, 2).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("PreviousDeductor")), "", dsList.Tables(0).Rows(intCtr).Item("PreviousDeductor"))
                If Trim(sprReport_Sheet1.Cells(intCtr, 2).Text) <> "" Then
                    If dsList1.Tables(0).Select("AssesseeNo=" & sprReport_Sheet1.Cells(intCtr, 2).Text.ToString).Length > 0 Then
                        ' The first matching deductor's name parts are joined and trimmed the same
                        ' way as the employee name.
                        strName = IIf(IsDBNull(dsList1.Tables(0).Select("AssesseeNo=" & sprReport_Sheet1.Cells(intCtr, 2).Text.ToString)(0).Item("FirstName")), "", dsList1.Tables(0).Select("AssesseeNo=" & sprReport_Sheet1.Cells(intCtr, 2).Text.ToString)(0).Item("FirstName"))
                        strName = Trim(strName) + Space(1) + IIf(IsDBNull(dsList1.Tables(0).Select("AssesseeNo=" & sprReport_Sheet1.Cells(intCtr, 2).Text.ToString)(0).Item("MiddleName")), "", dsList1.Tables(0).Select("AssesseeNo=" & sprReport_Sheet1.Cells(intCtr, 2).Text.ToString)(0).Item("MiddleName"))
                        strName = Trim(strName) + Space(1) + IIf(IsDBNull(dsList1.Tables(0).Select("AssesseeNo=" & sprReport_Sheet1.Cells(intCtr, 2).Text.ToString)(0).Item("LastName")), "", dsList1.Tables(0).Select("AssesseeNo=" & sprReport_Sheet1.Cells(intCtr, 2).Text.ToString)(0).Item("LastName"))
                        sprReport_Sheet1.Cells(intCtr, 2).Text = strName
                    End If
                Else
                    ' A value that is only spaces is cleared so the column shows nothing.
                    sprReport_Sheet1.Cells(intCtr, 2).Text = ""
                End If
                sprReport_Sheet1.Cells(intCtr, 3).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("PreviousBranch")), "", dsList.Tables(0).Rows(intCtr).Item("PreviousBranch"))
                sprReport_Sheet1.Cells(intCtr, 4).Text = IIf(IsDBNull(dsList.Tables(0).Rows(intCtr).Item("TransferDate")), "", dsList.Tables(0).Rows(intCtr).Item("TransferDate"))
            Next
        End If

        ' Columns are matched to saved settings by their Label text, so changing a label above
        ' loses its saved setting.
        For intCtr = 0 To sprReport_Sheet1.ColumnCount - 1
            ' A saved row with ColumnVisibleValue true shows the column at its saved ColumnWidth
            ' (0 when null); a false or null value hides it.
            If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCtr).Label & "'").Length > 0 Then
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCtr).Label & "'")(0).Item("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCtr).Label & "'")(0).Item("ColumnVisibleValue")) = True Then
                    sprReport_Sheet1.Columns(intCtr).Visible = True
                    sprReport_Sheet1.Columns(intCtr).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCtr).Label & "'")(0).Item("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(intCtr).Label & "'")(0).Item("ColumnWidth"))
                Else
                    sprReport_Sheet1.Columns(intCtr).Visible = False
                End If
            Else
                ' Columns with no saved row are always shown and sized to fit their content.
                sprReport_Sheet1.Columns(intCtr).Visible = True
                sprReport_Sheet1.Columns(intCtr).Width = sprReport_Sheet1.Columns(intCtr).GetPreferredWidth
            End If
        Next
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the department-wise report; only the tags, header and filter panel are set here before
    ''' the work passes to FilterEmployee.
    ''' </summary>
    Private Sub DepartmentWiseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartmentWiseToolStripMenuItem1.Click
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = DepartmentWiseToolStripMenuItem1.Tag
        ' The filter panel is hidden before the shared display settings and header are applied for
        ' this report.
        filterPanel.Visible = False
        Cursor = Cursors.WaitCursor
        Call FormDisplaySetting()
        Call ReportHeaderPanelSetting("DepartmentWise Employee Report")
        ' Runs after ParentTag and ChildTag are set, so it sees this report's tags.
        Call FilterEmployee()
        Cursor = Cursors.Default
    End Sub

End Class
