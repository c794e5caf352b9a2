' Fills the form's FarPoint sheet with one of three monthly staff-position reports. The variant is
' chosen by which menu item's Tag equals ChildTag. Each variant turns the chosen month into a
' month number and a four-character year taken from the financial-year text, and builds a two-row
' column header. Only when a month is selected does it query SQL Server through cnTpForms and
' write grouped staff counts and summed gross salary into the sheet. The first variant fills one
' No./Gross Salary pair per employment type and department from one grouped query. The other two
' run three queries (joined in the month, left in the month, on roll throughout) and derive a
' closing total of current plus joined minus left. Each variant then applies saved column
' visibility and widths from dsReportStructure, matched by ParentTag, ChildTag and a name rebuilt
' from the header text.
Imports GalreRen
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Math
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

#Region "Organization Wise Employee"
    Private Sub OrganizationWiseEmployeeReport()
        Dim sqladripcd, sqladrEmployeeDetails, sqladrPFStatement As New SqlDataAdapter
        Dim sqladrMonthwiseOwner, sqldapartment As New SqlDataAdapter
        Dim dsIPCDAISIDetails As New DataSet
        Dim dsMonthlyDetails As DataSet
        Dim dsStaffPosition As New DataSet
        Dim dsMonthlyDetailsDeptTotal As New DataSet
        Dim dsNewJoinEmployee As New DataSet
        Dim dsLeftEmployee As New DataSet
        Dim row As DataRow
        Dim strSalaryMonthText As String
        Dim strSearchString As String
        ' intColNo is a column index while headers are built, but the data loops reuse it as a row
        ' index. In the first variant it indexes dsStaffPosition rows; in the other two it indexes
        ' sheet rows. Code added after a data loop must reset it before using it as a column
        ' again.
        Dim intColNo As Integer
        Dim dblGrossTotal As Double
        Dim intTotal As Integer
        Dim strValue As Object
        ' In the first variant Rowtotal is the sheet row being written, counting up from -1 so the
        ' first group lands on row 0. The level and class variant reuses it as the cursor that
        ' walks the class column pairs.
        Dim Rowtotal As Integer
        Dim strColumnHeader As String
        Dim intGrandColNo As Short
        ' intRowNo holds a calendar month number rather than a sheet row. It feeds the from and to
        ' date strings, and the zero-padded month text in the first variant's query.
        Dim intRowNo As Long
        Dim i As Int64

        Cursor = Cursors.Default
        ' Maps the combo position to a month number. When the list begins with "MAR", index 0
        ' gives 3 and a sum of 13 or 14 is folded to 1 or 2. Otherwise index 0 gives 4, and sums
        ' of 13, 14 and 15 fold to 1, 2 and 3.
        Select Case UCase(cboMonth.Items(0))
            Case "MAR"
                intRowNo = cboMonth.SelectedIndex + 3
                If intRowNo = 13 Then
                    intRowNo = 1
                ElseIf intRowNo = 14 Then
                    intRowNo = 2
                End If

                ' With a MAR-first list, indices 10 and 11 are January and February. They take the
                ' last four characters of the financial-year text as their year, while March to
                ' December take the first four.
                If cboMonth.SelectedIndex > 9 Then
                    strSalaryMonthText = Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4)
                Else
                    strSalaryMonthText = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                End If
            Case Else
                intRowNo = cboMonth.SelectedIndex + 4
                If intRowNo = 13 Then
                    intRowNo = 1
                ElseIf intRowNo = 14 Then
                    intRowNo = 2
                ElseIf intRowNo = 15 Then
                    intRowNo = 3
                End If

                ' In an April-first list, indices 9 to 11 are January to March and take the year
                ' from the right of the financial-year text. Indices 0 to 8 take the year from the
                ' left.
                If cboMonth.SelectedIndex > 8 Then
                    strSalaryMonthText = Strings.Right(frmOrganisationIndex.cboFinancialYear.Text, 4)
                Else
                    strSalaryMonthText = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
                End If
        End Select

        Select Case ChildTag
            ' First variant: one sheet row per organisation and branch. Each row has a No./Gross
            ' Salary pair for every employment-type and department combination, followed by four
            ' further pairs for totals.
            Case StaffPositionWithTotalPayToolStripMenuItem1.Tag
                intColNo = 0

                sprReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.[ReadOnly]
                sprReport_Sheet1.ColumnHeader.Visible = True
                sprReport_Sheet1.RowHeader.Visible = False
                ' The sheet starts from zero columns and grows whenever intColNo has reached its
                ' last column. It grows by one for the single fixed columns and by two for pairs,
                ' so a pair's second column exists before it is written. Traced: the count goes 1,
                ' 2, 3, 4 for the four fixed columns, then 6, 8 and so on per pair.
                sprReport_Sheet1.ColumnCount = 0

                If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                End If
                ' Header row 0 carries the group captions and row 1 carries the No. and Gross
                ' Salary sub-headings.
                sprReport_Sheet1.ColumnHeader.RowCount = 2

                sprReport_Sheet1.Columns.Item(intColNo).AllowAutoFilter = True
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = "Organisation / Sanstha Name"
                sprReport_Sheet1.ColumnHeader.Columns.Get(intColNo).Width = 200

                intColNo = intColNo + 1
                If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                End If

                sprReport_Sheet1.Columns.Item(intColNo).AllowAutoFilter = True
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = "Institution / Branch Name"
                sprReport_Sheet1.ColumnHeader.Columns.Get(intColNo).Width = 200

                intColNo = intColNo + 1
                If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                End If
                ' A RowSpan of 2 lets these single captions fill both header rows, since they have
                ' no sub-heading.
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).RowSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = "No.of Staff"

                intColNo = intColNo + 1
                If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                End If
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).RowSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = "Proffessional Fees"

                intColNo = intColNo + 1


                ' The employment-type list comes from the customised-items table: status 2, not
                ' null and not a single space. DISTINCT removes repeats within this result only.
                TPFormMain.StrSql = "Select Distinct CustomiseItem From [EnterPrize Customised Items] " _
                    & "Where CustomiseStatus=2 And " _
                    & "CustomiseItemType='Employement Type' And CustomiseItem Is Not Null " _
                    & "And CustomiseItem <> ' '"
                TPFormMain.CheckDatabaseConnection()
                sqladripcd = New SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
                sqladripcd.Fill(dsIPCDAISIDetails, "EmployementType")

                ' Three fixed types are appended after the database rows, so their column pairs
                ' come last in type order. If the query already returned one of these names, that
                ' name appears twice and gets two column pairs.
                row = dsIPCDAISIDetails.Tables(0).NewRow()
                row.Item(0) = "On Payroll"
                dsIPCDAISIDetails.Tables(0).Rows.Add(row)

                row = dsIPCDAISIDetails.Tables(0).NewRow()
                row.Item(0) = "On Contract"
                dsIPCDAISIDetails.Tables(0).Rows.Add(row)

                row = dsIPCDAISIDetails.Tables(0).NewRow()
                row.Item(0) = "On Dailywages"
                dsIPCDAISIDetails.Tables(0).Rows.Add(row)

                ' Departments are limited to the current intDeductorAssesseeNo, with blank and
                ' null names excluded. If no departments come back, no type/department pairs are
                ' laid out and the total pairs start at column 4.
                TPFormMain.StrSql = "Select Distinct Departmentname From [Employee Department Info] " _
                    & "Where Departmentname Is Not Null " _
                    & "And Departmentname <> ' ' " _
                    & "And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                TPFormMain.CheckDatabaseConnection()
                sqldapartment = New SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
                sqldapartment.Fill(dsMonthlyDetailsDeptTotal, "DepartmentList")

                ' Pairs are laid out type by type, with every department nested inside each type.
                ' Example: 3 types and 2 departments give pairs at 4, 6, 8, 10, 12 and 14. The
                ' four total pairs then occupy columns 16 to 23, and ColumnCount ends at 24.
                For i = 0 To dsIPCDAISIDetails.Tables(0).Rows.Count - 1

                    For j As Long = 0 To dsMonthlyDetailsDeptTotal.Tables(0).Rows.Count - 1

                        If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
                        End If

                        ' The row-0 caption spans the pair's No. and Gross Salary columns.
                        sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).ColumnSpan = 2
                        sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = dsIPCDAISIDetails.Tables(0).Rows(i).Item(0) + Space(1) + dsMonthlyDetailsDeptTotal.Tables(0).Rows(j).Item(0)
                        ' The Tag joins type and department with a colon, and the data loop splits
                        ' it again to build its lookup filter. The text before the first colon is
                        ' read as the type and the text up to the second colon as the department.
                        sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Tag = dsIPCDAISIDetails.Tables(0).Rows(i).Item(0) + ":" + dsMonthlyDetailsDeptTotal.Tables(0).Rows(j).Item(0)
                        sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "No."
                        sprReport_Sheet1.ColumnHeader.Cells(1, intColNo + 1).Text = "Gross Salary"
                        sprReport_Sheet1.Columns.Item(intColNo).Width = 40

                        ' The Gross Salary column is sized to its content, the header, since no
                        ' data exists yet.
                        sprReport_Sheet1.Columns.Item(intColNo + 1).Width = sprReport_Sheet1.Columns.Item(intColNo + 1).GetPreferredWidth
                        intColNo = intColNo + 2
                    Next
                Next

                If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
                End If


                ' Four more pairs follow. The first variant's data loop writes only the last of
                ' them, through ColumnCount-2 and ColumnCount-1. The first Grand Total, New
                ' Employee and Left Employee pairs get headers here but no values from this
                ' variant.
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).ColumnSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = "Grand Total"
                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "No."
                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo + 1).Text = "Gross Salary"
                sprReport_Sheet1.Columns.Item(intColNo).Width = 40

                sprReport_Sheet1.Columns.Item(intColNo + 1).Width = sprReport_Sheet1.Columns.Item(intColNo + 1).GetPreferredWidth
                intColNo = intColNo + 2

                If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
                End If

                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).ColumnSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = "New Employee"
                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "No."
                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo + 1).Text = "Gross Salary"
                sprReport_Sheet1.Columns.Item(intColNo).Width = 40

                sprReport_Sheet1.Columns.Item(intColNo + 1).Width = sprReport_Sheet1.Columns.Item(intColNo + 1).GetPreferredWidth
                intColNo = intColNo + 2

                If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
                End If

                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).ColumnSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = "Left Employee"
                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "No."
                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo + 1).Text = "Gross Salary"
                sprReport_Sheet1.Columns.Item(intColNo).Width = 40

                sprReport_Sheet1.Columns.Item(intColNo + 1).Width = sprReport_Sheet1.Columns.Item(intColNo + 1).GetPreferredWidth
                intColNo = intColNo + 2

                If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
                End If

                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).ColumnSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = "Grand Total"
                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "No."
                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo + 1).Text = "Gross Salary"
                sprReport_Sheet1.Columns.Item(intColNo).Width = 40

                sprReport_Sheet1.Columns.Item(intColNo + 1).Width = sprReport_Sheet1.Columns.Item(intColNo + 1).GetPreferredWidth
                ' Setting ColumnCount to exactly intColNo+2 drops any spare column the growth
                ' checks added. This makes ColumnCount-1 the final Gross Salary column that the
                ' row totals are written to.
                sprReport_Sheet1.ColumnCount = intColNo + 2

                ' Nothing is queried until a month is selected, but the headers above are still
                ' built.
                If cboMonth.SelectedIndex <> -1 Then
                    ' The dates are day-first strings; for example, index 0 of an April-first list
                    ' gives "01/4/" followed by the year. strToDate takes the last day from
                    ' DaysInMonth on the parsed date, so April gives 30. DateValue parses these
                    ' strings under the current culture.
                    strFromDate = "01/" & intRowNo.ToString & "/" & strSalaryMonthText
                    strToDate = Date.DaysInMonth(Year(DateValue(strFromDate)), Month(DateValue(strFromDate))).ToString & "/" & intRowNo.ToString & "/" & strSalaryMonthText
                    ' The header panel shows the month text and TPFormMain.strFinancialYear, not
                    ' the single year used for the dates.
                    ReportHeaderPanelSetting("Staff Position in the Month of " & cboMonth.Text & Space(1) & TPFormMain.strFinancialYear)
                    sqladrMonthwiseOwner = New SqlDataAdapter
                    dsStaffPosition = New DataSet
                    sqladrEmployeeDetails = New SqlDataAdapter
                    dsMonthlyDetails = New DataSet
                    Dim helptable As New DataTable
                    ' The "-1" sentinels make the first result row open a new sheet row unless
                    ' that row's AssesseeNo is -1. That first row moves Rowtotal from -1 to 0.
                    Dim branchname As String = "-1"
                    Dim assesseeNumber As String = "-1"
                    ' JoinDate and LeavingDate are text in dd/MM/yyyy form: characters 4–5 are the
                    ' month and the last four are the year. The month is padded, so month 4
                    ' compares as '04'. A row is dropped only when a date's month and year both
                    ' match the report month and @FY. A null date is read as blank and keeps the
                    ' row.
                    TPFormMain.StrSql = "Select P.AssesseeNo,P.DeductorAssesseeNo,(P.FirstName+' '+P.MiddleName+' '+P.LastName) as OrgName,P.Branch, P.Department,P.EmployementType, Sum(P.GrossSalary) AS GrossSalary, Count(P.EmployeeID) As Cnt " _
                        & "From  (Select X.* , Y.* From " _
                        & "(Select DeductorID,AssesseeNo, FirstName, MiddleName, LastName from  [DeductorInfo]) as X Left Join (Select A.EmployeeID,A.DeductorAssesseeNo,A.GrossSalary,B.Branch, " _
                        & " B.Department,EmployementType From [Monthly Salary Details]as A Left Join [EmployeeInfo] as B  On A.EmployeeID = B.EmployeeID " _
                        & "Where A.FY=@FY And A.SalMonth=@SalMonth " _
                        & " And Not (Right(Left(IsNull(JoinDate,''),5),2)='" + IIf(Len(intRowNo.ToString) = 1, "0" & intRowNo.ToString, intRowNo.ToString) + "' And Right(IsNull(JoinDate,''),4)=@FY) " _
                        & " And Not (Right(Left(IsNull(LeavingDate,''),5),2)='" + IIf(Len(intRowNo.ToString) = 1, "0" & intRowNo.ToString, intRowNo.ToString) + "' And Right(IsNull(LeavingDate,''),4)=@FY) "
                    ' The RUSDA choice adds an ERUA filter inside the salary subquery. Show_R
                    ' keeps ERUA 1 or null, Show_U keeps ERUA 0, and any other value adds no
                    ' filter. The same block recurs in every query below.
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            TPFormMain.StrSql = TPFormMain.StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            TPFormMain.StrSql = TPFormMain.StrSql & " And ERUA=0"
                    End Select
                    ' The Left Join from DeductorInfo keeps the organisation even when it has no
                    ' matching salary rows. Such a group has null branch, department and type, a
                    ' null GrossSalary and a Cnt of 0, because COUNT skips null EmployeeIDs.
                    TPFormMain.StrSql = TPFormMain.StrSql & ") as Y  on X.AssesseeNo = Y.DeductorAssesseeNo Where X.AssesseeNo=" & intDeductorAssesseeNo.ToString & ") as P" _
                        & " Group By P.AssesseeNo,P.DeductorAssesseeNo,P.FirstName,P.MiddleName, P.LastName,P.Branch, P.Department, P.EmployementType "
                    TPFormMain.CheckDatabaseConnection()
                    sqladrEmployeeDetails = New SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
                    ' @FY is the four-character year chosen above. It is compared with A.FY and
                    ' with the year part of the join and leaving dates. @SalMonth is the month
                    ' text exactly as shown in the combo.
                    sqladrEmployeeDetails.SelectCommand.Parameters.AddWithValue("@FY", strSalaryMonthText)
                    sqladrEmployeeDetails.SelectCommand.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                    sqladrEmployeeDetails.Fill(dsStaffPosition, "StaffPosition")

                    Rowtotal = -1

                    For intColNo = 0 To dsStaffPosition.Tables(0).Rows.Count - 1
                        ' A new sheet row starts when either the organisation number or the
                        ' branch differs from the previous row; totals restart with it.
                        If assesseeNumber <> dsStaffPosition.Tables(0).Rows(intColNo).Item("AssesseeNo") Or branchname <> IIf(IsDBNull(dsStaffPosition.Tables(0).Rows(intColNo).Item("Branch")), DBNull.Value.ToString, dsStaffPosition.Tables(0).Rows(intColNo).Item("Branch")) Then
                            Rowtotal = Rowtotal + 1
                            intTotal = 0
                            dblGrossTotal = 0
                        Else
                            Rowtotal = Rowtotal
                        End If

                        ' The organisation name is rewritten for every result row of the same
                        ' group, always to the same cell and value.
                        sprReport_Sheet1.Cells(Rowtotal, 0).Text = IIf(IsDBNull(dsStaffPosition.Tables(0).Rows(intColNo).Item("OrgName")), "", dsStaffPosition.Tables(0).Rows(intColNo).Item("OrgName"))
                        assesseeNumber = dsStaffPosition.Tables(0).Rows(intColNo).Item("AssesseeNo")
                        sprReport_Sheet1.Cells(Rowtotal, 1).Text = IIf(IsDBNull(dsStaffPosition.Tables(0).Rows(intColNo).Item("Branch")), "", dsStaffPosition.Tables(0).Rows(intColNo).Item("Branch"))
                        ' A null branch is carried as the text "NULL" so the filters below can use
                        ' Is Null. A branch literally named NULL takes the same path.
                        branchname = IIf(IsDBNull(dsStaffPosition.Tables(0).Rows(intColNo).Item("Branch")), "NULL", dsStaffPosition.Tables(0).Rows(intColNo).Item("Branch"))
                        If branchname = "NULL" Then
                            strSearchString = "AssesseeNo=" & assesseeNumber.ToString & " And Branch Is Null"
                        Else
                            strSearchString = "AssesseeNo=" & assesseeNumber.ToString & " And Branch ='" & branchname.Replace("'", "''") & "'"
                        End If

                        ' These Select calls filter the rows already fetched into dsStaffPosition,
                        ' not the database. Single quotes in names are doubled so the filter
                        ' expression stays well formed.
                        If dsStaffPosition.Tables(0).Select(strSearchString).Length > 0 Then
                            ' j walks the No. column of each type/department pair, and the bound
                            ' ColumnCount-9 stops before the four total pairs. With 24 columns, j
                            ' runs 4, 6 and so on to 14; column 15 is the last pair's Gross
                            ' Salary.
                            For j As Long = 4 To sprReport_Sheet1.ColumnCount - 9 Step 2
                                strValue = Split(sprReport_Sheet1.ColumnHeader.Cells(0, j).Tag, ":", -1)
                                If branchname = "NULL" Then
                                    strSearchString = "AssesseeNo=" & assesseeNumber.ToString & " And Branch Is Null And EmployementType='" & CStr(strValue(0)).Replace("'", "''") & "' And Department='" & CStr(strValue(1)).Replace("'", "''") & "'"
                                Else
                                    strSearchString = "AssesseeNo=" & assesseeNumber.ToString & " And Branch='" & branchname.Replace("'", "''") & "'" & "And EmployementType='" & CStr(strValue(0)).Replace("'", "''") & "' And Department='" & CStr(strValue(1)).Replace("'", "''") & "'"
                                End If
                                If dsStaffPosition.Tables(0).Select(strSearchString).Length > 0 Then
                                    ' Each matching group fills its pair and adds its count and
                                    ' gross into intTotal and dblGrossTotal. Both totals were
                                    ' reset when this sheet row was opened.
                                    sprReport_Sheet1.Cells(Rowtotal, j + 1).Text = IIf(IsDBNull(dsStaffPosition.Tables(0).Select(strSearchString)(0).Item("GrossSalary")), 0, dsStaffPosition.Tables(0).Select(strSearchString)(0).Item("GrossSalary"))
                                    sprReport_Sheet1.Cells(Rowtotal, j).Text = IIf(IsDBNull(dsStaffPosition.Tables(0).Select(strSearchString)(0).Item("Cnt")), 0, dsStaffPosition.Tables(0).Select(strSearchString)(0).Item("Cnt"))
                                    intTotal = intTotal + Val(sprReport_Sheet1.Cells(Rowtotal, j).Text)
                                    dblGrossTotal = dblGrossTotal + Val(sprReport_Sheet1.Cells(Rowtotal, j + 1).Text)
                                End If
                            Next
                        End If

                        ' The row's totals go into the last pair, at the final two columns fixed
                        ' by the ColumnCount set above.
                        sprReport_Sheet1.Cells(Rowtotal, sprReport_Sheet1.ColumnCount - 2).Text = intTotal
                        sprReport_Sheet1.Cells(Rowtotal, sprReport_Sheet1.ColumnCount - 1).Text = dblGrossTotal

                        If branchname = "NULL" Then
                            ' Every row of this organisation and branch was already read through
                            ' Select, so the loop index jumps past the rest of the group. Example:
                            ' 3 such rows starting at index 0 make intColNo 0+3-1 = 2, and Next
                            ' moves to 3. This treats a group's rows as consecutive in the result.
                            intColNo = intColNo + dsStaffPosition.Tables(0).Select("AssesseeNo=" & assesseeNumber.ToString & " And Branch Is Null").Length
                        Else
                            intColNo = intColNo + dsStaffPosition.Tables(0).Select("AssesseeNo=" & assesseeNumber.ToString & " And Branch='" & branchname.Replace("'", "''") & "'").Length
                        End If
                        intColNo = intColNo - 1
                    Next

                    ' The two name columns are resized now that they hold data, so they fit the
                    ' longest name.
                    sprReport_Sheet1.Columns.Item(0).Width = sprReport_Sheet1.Columns.Item(0).GetPreferredWidth
                    sprReport_Sheet1.Columns.Item(1).Width = sprReport_Sheet1.Columns.Item(1).GetPreferredWidth
                    ' The saved layout is applied only when dsReportStructure has rows for this
                    ' parent and report.
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag).Length > 0 Then
                        For intColNo = 0 To sprReport_Sheet1.ColumnCount - 1
                            ' The saved column name is rebuilt from the header in three ways. A
                            ' caption with no sub-heading is used as it is. A pair's first column
                            ' becomes "caption - No.". Its second column, whose row-0 cell is
                            ' empty, becomes the previous caption, a hyphen without spaces and
                            ' "Gross Salary". Example: "Grand Total - No." is followed by "Grand
                            ' Total-Gross Salary".
                            If sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "" Then
                                strColumnHeader = sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text
                            Else
                                If sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text <> "" Then
                                    strColumnHeader = sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text & " - " & sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text
                                Else
                                    strColumnHeader = sprReport_Sheet1.ColumnHeader.Cells(0, intColNo - 1).Text & "-" & sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text
                                End If
                            End If

                            If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'").Length > 0 Then
                                ' A null ColumnVisibleValue counts as False and hides the column,
                                ' and a null ColumnWidth gives width 0. Columns with no saved
                                ' entry keep the widths set earlier.
                                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'")(0).Item("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'")(0).Item("ColumnVisibleValue")) = True Then
                                    sprReport_Sheet1.Columns.Item(intColNo).Visible = True
                                    sprReport_Sheet1.Columns.Item(intColNo).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'")(0).Item("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'")(0).Item("ColumnWidth"))
                                Else
                                    sprReport_Sheet1.Columns.Item(intColNo).Visible = False
                                End If
                            End If
                        Next
                    End If
                End If

            ' Second variant: one sheet row per organisation, branch, class, type and department
            ' group of staff on roll for the whole month. It uses 13 fixed columns: five label
            ' columns, then the Employees, New Employee, Left Employee and Gross Total pairs
            ' starting at columns 5, 7, 9 and 11.
            Case StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem.Tag

                sprReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.[ReadOnly]
                ' Shrinking to zero and then growing to 13 gives this report a fresh set of
                ' columns rather than adding to those of an earlier report.
                sprReport_Sheet1.ColumnCount = 0
                sprReport_Sheet1.ColumnCount = 13
                sprReport_Sheet1.ColumnHeader.RowCount = 2

                sprReport_Sheet1.ColumnHeader.Visible = True
                sprReport_Sheet1.RowHeader.Visible = False
                intColNo = 0

                sprReport_Sheet1.Columns(0).AllowAutoFilter = True
                sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "Organisation / Sanstha"
                ' MergePolicy Always lets equal adjacent organisation and branch cells merge down
                ' the rows.
                sprReport_Sheet1.Columns(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
                sprReport_Sheet1.Columns(1).AllowAutoFilter = True
                sprReport_Sheet1.ColumnHeader.Cells(0, 1).Text = "Branch / Institute"
                sprReport_Sheet1.Columns(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always

                sprReport_Sheet1.Columns(2).AllowAutoFilter = True
                sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = "Class"

                sprReport_Sheet1.ColumnHeader.Cells(0, 3).RowSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, 3).Text = "Employee / Employement Type"

                sprReport_Sheet1.ColumnHeader.Columns(3).AllowAutoFilter = True

                sprReport_Sheet1.Columns(4).AllowAutoFilter = True
                sprReport_Sheet1.ColumnHeader.Cells(0, 4).Text = "Department"

                sprReport_Sheet1.ColumnHeader.Cells(1, 5).Text = "No."
                sprReport_Sheet1.ColumnHeader.Cells(1, 6).Text = "Gross Salary"

                sprReport_Sheet1.ColumnHeader.Cells(0, 5).ColumnSpan = 2

                sprReport_Sheet1.ColumnHeader.Cells(0, 5).Text = "Employees"

                sprReport_Sheet1.ColumnHeader.Cells(1, 7).Text = "No."
                sprReport_Sheet1.ColumnHeader.Cells(1, 8).Text = "Gross Salary"

                sprReport_Sheet1.ColumnHeader.Cells(0, 7).ColumnSpan = 2

                sprReport_Sheet1.ColumnHeader.Cells(0, 7).Text = "New Employee"

                sprReport_Sheet1.ColumnHeader.Cells(1, 9).Text = "No."
                sprReport_Sheet1.ColumnHeader.Cells(1, 10).Text = "Gross Salary"

                sprReport_Sheet1.ColumnHeader.Cells(0, 9).ColumnSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, 9).Text = "Left Employee"

                sprReport_Sheet1.ColumnHeader.Cells(1, 11).Text = "No."
                sprReport_Sheet1.ColumnHeader.Cells(1, 12).Text = "Gross Salary"

                sprReport_Sheet1.ColumnHeader.Cells(0, 11).ColumnSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, 11).Text = "Gross Total"

                If cboMonth.SelectedIndex <> -1 Then
                    ' When blnUseCalendarYearForLeaveManagement is True, the title shows the
                    ' single year used in the dates. Otherwise it shows the whole financial-year
                    ' text.
                    If blnUseCalendarYearForLeaveManagement = True Then
                        ReportHeaderPanelSetting("Class & Departmentwise Staff Position For " & cboMonth.Text & " OF " & strSalaryMonthText)
                    Else
                        ReportHeaderPanelSetting("Class & Departmentwise Staff Position For " & cboMonth.Text & " OF " & frmOrganisationIndex.cboFinancialYear.Text)
                    End If

                    strFromDate = "01/" & intRowNo.ToString & "/" & strSalaryMonthText
                    strToDate = Date.DaysInMonth(Year(DateValue(strFromDate)), Month(DateValue(strFromDate))).ToString & "/" & intRowNo.ToString & "/" & strSalaryMonthText

                    ' New joiners: JoinDate is converted with style 103 (dd/mm/yyyy). It is
                    ' compared with month-first literals for the first and last day of the month,
                    ' both ends inclusive. For April the bounds are 04/01 and 04/30 of the chosen
                    ' year.
                    TPFormMain.StrSql = "Select S.AssesseeNo,S.OrgName,s.Branch,S.Class,S.Department,S.Class,S.EmployementType  ,Sum(S.GrossSalary) " _
                        & "as GrossSalary,Count(S.EmployeeID) AS EmployeeCount From " _
                        & " (select (X.FirstName+' '+X.MiddleName+' '+X.LastName ) AS OrgName,X.AssesseeNo,y.* From [DeductorInfo] X Left Join " _
                        & " (Select A.DeductorAssesseeNo,A.EmployeeID,B.Branch,B.Class,B.EmployementType,B.Department,A.GrossSalary From [Monthly Salary Details] A,[EmployeeInfo] B Where  " _
                        & " A.Fy=@FY And A.SalMonth=@SalMonth " _
                        & "And A.EmployeeID=B.EmployeeID And  Convert(datetime,B.JoinDate,103)>='" & Format(DateValue(strFromDate), "MM/dd/yyyy") & "' And " _
                        & " Convert(datetime,B.JoinDate,103)<='" & Format(DateValue(strToDate), "MM/dd/yyyy") & "'"
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            TPFormMain.StrSql = TPFormMain.StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            TPFormMain.StrSql = TPFormMain.StrSql & " And ERUA=0"
                    End Select
                    TPFormMain.StrSql = TPFormMain.StrSql & " ) Y On X.AssesseeNo=Y.DeductorAssesseeNo " _
                        & " ) S "
                    ' When strOrganisationCollection is not blank, it is pasted in as the IN list,
                    ' so it must already be a comma-separated list of organisation numbers. A
                    ' blank value keeps every organisation.
                    If Trim(strOrganisationCollection) <> "" Then
                        TPFormMain.StrSql = TPFormMain.StrSql & " Where S.AssesseeNo In (" & strOrganisationCollection & ")"
                    End If
                    TPFormMain.StrSql = TPFormMain.StrSql & " Group By  " _
                        & " S.AssesseeNo, s.OrgName, S.Branch, S.Class, S.Department, S.EmployementType "
                    TPFormMain.CheckDatabaseConnection()
                    Dim sqlnewjoin As New SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
                    ' Here @FY is always the first four characters of the financial-year text.
                    ' This holds even for months whose date year came from the right-hand side.
                    sqlnewjoin.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    sqlnewjoin.SelectCommand.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                    sqlnewjoin.Fill(dsNewJoinEmployee, "NewJoinEmployee")

                    ' Leavers: a recorded LeavingDate must fall inside the month, both ends
                    ' inclusive. A null, empty or '  /  /    ' date is replaced by the day before
                    ' the first of the month. That value fails the >= test, so employees without a
                    ' leaving date are not counted.
                    TPFormMain.StrSql = "Select S.AssesseeNo,S.OrgName,s.Branch,S.Class,S.Department,S.Class,S.EmployementType  ,Sum(S.GrossSalary) " _
                        & "as GrossSalary,Count(S.EmployeeID) AS EmployeeCount From " _
                        & " (select (X.FirstName+' '+X.MiddleName+' '+X.LastName ) AS OrgName,X.AssesseeNo,y.* From [DeductorInfo] X Left Join " _
                        & " (Select A.DeductorAssesseeNo,A.EmployeeID,B.Branch,B.Class,B.EmployementType,B.Department,A.GrossSalary From [Monthly Salary Details] A,[EmployeeInfo] B Where  " _
                        & " A.Fy=@FY And A.SalMonth=@SalMonth " _
                        & "And A.EmployeeID=B.EmployeeID And  Convert(datetime,case when (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') " _
                        & "then '" & Format(DateValue(strFromDate).AddDays(-1), "dd/MM/yyyy") & "' else LeavingDate end,103) >='" & Format(DateValue(strFromDate), "MM/dd/yyyy") & "' And " _
                        & " Convert(datetime,case when (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') then '" & Format(DateValue(strToDate).AddDays(-1), "dd/MM/yyyy") & "' else LeavingDate end,103) <='" & Format(DateValue(strToDate), "MM/dd/yyyy") & "'"
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            TPFormMain.StrSql = TPFormMain.StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            TPFormMain.StrSql = TPFormMain.StrSql & " And ERUA=0"
                    End Select
                    TPFormMain.StrSql = TPFormMain.StrSql & " ) Y On X.AssesseeNo=Y.DeductorAssesseeNo ) S  "
                    If Trim(strOrganisationCollection) <> "" Then
                        TPFormMain.StrSql = TPFormMain.StrSql & " Where S.AssesseeNo In (" & strOrganisationCollection & ")"
                    End If
                    TPFormMain.StrSql = TPFormMain.StrSql & " Group By  S.AssesseeNo, s.OrgName, S.Branch, S.Class, S.Department, S.EmployementType "

                    TPFormMain.CheckDatabaseConnection()
                    Dim sqlLeft As New SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
                    sqlLeft.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    sqlLeft.SelectCommand.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                    sqlLeft.Fill(dsLeftEmployee, "LeftEmployee")

                    ' Current staff are those who joined before the first of the month and leave
                    ' after its end. The Case maps a blank leaving date to the day after month end,
                    ' so it passes the > test; a recorded date is compared as it is.
                    TPFormMain.StrSql = "Select S.AssesseeNo,S.OrgName,s.Branch,S.Class,S.Department,S.Class,S.EmployementType  ,Sum(S.GrossSalary) " _
                        & "as GrossSalary,Count(S.EmployeeID) AS EmployeeCount From " _
                        & " (select (X.FirstName+' '+X.MiddleName+' '+X.LastName ) AS OrgName,X.AssesseeNo,y.* From [DeductorInfo] X Left Join " _
                        & " (Select A.DeductorAssesseeNo,A.EmployeeID,B.Branch,B.Class,B.EmployementType,B.Department,A.GrossSalary From [Monthly Salary Details] A,[EmployeeInfo] B Where  " _
                        & " A.Fy=@FY And A.SalMonth=@SalMonth " _
                        & "And A.EmployeeID=B.EmployeeID And  Convert(datetime,JoinDate,103) < '" & Format(DateValue(strFromDate), "MM/dd/yyyy") & " ' And  Convert(datetime,case when (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') then '" & Format(DateValue(strToDate).AddDays(1), "dd/MM/yyyy") & "' else LeavingDate end,103) > '" & Format(DateValue(strToDate), "MM/dd/yyyy") & "'"
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            TPFormMain.StrSql = TPFormMain.StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            TPFormMain.StrSql = TPFormMain.StrSql & " And ERUA=0"
                    End Select
                    TPFormMain.StrSql = TPFormMain.StrSql & " ) Y On X.AssesseeNo=Y.DeductorAssesseeNo ) S "
                    If Trim(strOrganisationCollection) <> "" Then
                        TPFormMain.StrSql = TPFormMain.StrSql & " Where S.AssesseeNo In (" & strOrganisationCollection & ")"
                    End If
                    TPFormMain.StrSql = TPFormMain.StrSql & "  Group By  S.AssesseeNo, s.OrgName, S.Branch, S.Class, S.Department, S.EmployementType "

                    TPFormMain.CheckDatabaseConnection()
                    ' CommandTimeout 0 lets the query run without a time limit. The Finally closes
                    ' the reader even if a cell write throws, which frees the connection for
                    ' commands run afterwards.
                    sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                    Try
                    If sqlReaderTPForms.HasRows = True Then
                        intColNo = 0
                        ' Sheet rows are driven only by this reader. A group that appears only
                        ' among joiners or leavers, with no staff on roll, gets no row.
                        Do While sqlReaderTPForms.Read
                            ' The sheet grows by one row when the row being written reaches the
                            ' last existing row.
                            If intColNo >= sprReport_Sheet1.RowCount - 1 Then
                                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                            End If
                            sprReport_Sheet1.Cells(intColNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms("OrgName")), "", sqlReaderTPForms("OrgName"))
                            sprReport_Sheet1.Cells(intColNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms("Branch")), "", sqlReaderTPForms("Branch"))
                            sprReport_Sheet1.Cells(intColNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms("Class")), "", sqlReaderTPForms("Class"))
                            sprReport_Sheet1.Cells(intColNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms("EmployementType")), "", sqlReaderTPForms("EmployementType"))
                            sprReport_Sheet1.Cells(intColNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Department")), "", sqlReaderTPForms("Department"))
                            sprReport_Sheet1.Cells(intColNo, 5).Text = IIf(IsDBNull(sqlReaderTPForms("EmployeeCount")), 0, sqlReaderTPForms("EmployeeCount"))
                            sprReport_Sheet1.Cells(intColNo, 6).Text = IIf(IsDBNull(sqlReaderTPForms("GrossSalary")), 0, sqlReaderTPForms("GrossSalary"))

                            ' The closing total starts from the current-staff figures. Example: 10
                            ' on roll with 100000 gross, 2 joined with 15000 and 1 left with 8000
                            ' give 11 and 107000 in columns 11 and 12.
                            intTotal = sprReport_Sheet1.Cells(intColNo, 5).Value
                            dblGrossTotal = sprReport_Sheet1.Cells(intColNo, 6).Value
                            ' The lookup key is the whole group (organisation, branch, class, type
                            ' and department). It is rebuilt from the text just written to the
                            ' sheet, with single quotes doubled.
                            strSearchString = "AssesseeNo=" & sqlReaderTPForms("AssesseeNo").ToString & " And Branch='" & sprReport_Sheet1.Cells(intColNo, 1).Text.Replace("'", "''") & "' And  Class='" & sprReport_Sheet1.Cells(intColNo, 2).Text.Replace("'", "''") & "' And EmployementType='" & sprReport_Sheet1.Cells(intColNo, 3).Text.Replace("'", "''") & "' And  Department='" & sprReport_Sheet1.Cells(intColNo, 4).Text.Replace("'", "''") & "'"
                            If dsNewJoinEmployee.Tables(0).Select(strSearchString).Length > 0 Then
                                sprReport_Sheet1.Cells(intColNo, 7).Text = IIf(IsDBNull(dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount")), 0, dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount"))
                                sprReport_Sheet1.Cells(intColNo, 8).Text = IIf(IsDBNull(dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary")), 0, dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary"))

                                intTotal = intTotal + sprReport_Sheet1.Cells(intColNo, 7).Value
                                dblGrossTotal = dblGrossTotal + sprReport_Sheet1.Cells(intColNo, 8).Value
                            End If

                            If dsLeftEmployee.Tables(0).Select(strSearchString).Length > 0 Then
                                sprReport_Sheet1.Cells(intColNo, 9).Text = IIf(IsDBNull(dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount")), 0, dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount"))
                                sprReport_Sheet1.Cells(intColNo, 10).Text = IIf(IsDBNull(dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary")), 0, dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary"))

                                intTotal = intTotal - sprReport_Sheet1.Cells(intColNo, 9).Value
                                dblGrossTotal = dblGrossTotal - sprReport_Sheet1.Cells(intColNo, 10).Value
                            End If

                            sprReport_Sheet1.Cells(intColNo, 11).Text = intTotal
                            sprReport_Sheet1.Cells(intColNo, 12).Text = dblGrossTotal
                            intColNo = intColNo + 1
                        Loop
                    End If
                    Finally
                    sqlReaderTPForms.Close()
                    End Try

                    For intColNo = 0 To sprReport_Sheet1.ColumnCount - 1
                        If sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "" Then
                            strColumnHeader = sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text
                        Else
                            If sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text <> "" Then
                                strColumnHeader = sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text & " - " & sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text
                            Else
                                strColumnHeader = sprReport_Sheet1.ColumnHeader.Cells(0, intColNo - 1).Text & "-" & sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text
                            End If
                        End If

                        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'").Length > 0 Then
                            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And " & "ColumnName='" & strColumnHeader & "'")(0).Item("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And " & "ColumnName='" & strColumnHeader & "'")(0).Item("ColumnVisibleValue")) = True Then
                                sprReport_Sheet1.Columns.Item(intColNo).Visible = True
                                sprReport_Sheet1.Columns.Item(intColNo).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'")(0).Item("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'")(0).Item("ColumnWidth"))
                            Else
                                sprReport_Sheet1.Columns.Item(intColNo).Visible = False
                            End If
                        Else
                            sprReport_Sheet1.Columns.Item(intColNo).Width = sprReport_Sheet1.Columns.Item(intColNo).GetPreferredWidth
                            sprReport_Sheet1.Columns.Item(intColNo).Visible = True
                        End If
                    Next

                    ' RowCount is trimmed to the rows that hold data, removing the spare rows left
                    ' by the growth check.
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.NonEmptyRowCount
                End If

            ' Third variant: one sheet row per organisation and branch. Class pairs start at
            ' column 2, followed by the New Employee, Left Employee and Gross Total pairs.
            Case StaffPositionLevelClassWithTotalPayToolStripMenuItem.Tag
                ' The totals are zeroed here because the data loop carries them across several
                ' result rows of the same organisation and branch. It resets them only after
                ' writing a row's totals.
                intTotal = 0
                dblGrossTotal = 0
                sprReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.[ReadOnly]
                sprReport_Sheet1.ColumnCount = 0
                sprReport_Sheet1.ColumnCount = 13
                sprReport_Sheet1.ColumnHeader.RowCount = 2

                sprReport_Sheet1.ColumnHeader.Visible = True
                sprReport_Sheet1.RowHeader.Visible = False
                intColNo = 0

                sprReport_Sheet1.Columns(0).AllowAutoFilter = True
                sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "Organisation / Sanstha"
                sprReport_Sheet1.Columns(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
                sprReport_Sheet1.Columns(1).AllowAutoFilter = True
                sprReport_Sheet1.ColumnHeader.Cells(0, 1).Text = "Branch / Intitute"
                sprReport_Sheet1.Columns(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always

                ' Class columns come from every non-null class in EmployeeInfo, not only those of
                ' the selected organisations or month. A class can therefore get a pair that stays
                ' empty.
                TPFormMain.StrSql = "Select Distinct [Class]as ClassName from dbo.EmployeeInfo Where [Class] IS NOT NULL"
                TPFormMain.CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                Try

                ' Class pairs start after the two name columns. The sheet begins with 13 columns
                ' and grows by two whenever a pair would reach the last one.
                intColNo = 2

                Do While sqlReaderTPForms.Read
                    If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                        sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
                    End If

                    sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).ColumnSpan = 2
                    sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = (IIf(IsDBNull(sqlReaderTPForms("ClassName")), "", sqlReaderTPForms("ClassName")))
                    sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "No."
                    sprReport_Sheet1.ColumnHeader.Cells(1, intColNo + 1).Text = "Gross Salary"

                    sprReport_Sheet1.Columns.Item(intColNo).Width = sprReport_Sheet1.Columns.Item(intColNo).GetPreferredWidth
                    sprReport_Sheet1.Columns.Item(intColNo + 1).Width = sprReport_Sheet1.Columns.Item(intColNo + 1).GetPreferredWidth
                    intColNo = intColNo + 2
                Loop

                Finally
                sqlReaderTPForms.Close()
                End Try
                sqlCmdTPForms = Nothing

                ' intGrandColNo marks the first column after the class pairs; the New Employee,
                ' Left Employee and Gross Total pairs sit at offsets 0, 2 and 4 from it. Example:
                ' 3 classes put pairs at 2, 4 and 6. intGrandColNo is then 8, and the three pairs
                ' are 8–9, 10–11 and 12–13.
                intGrandColNo = intColNo

                If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
                End If

                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "No."
                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo + 1).Text = "Gross Salary"
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).ColumnSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = "New Employee"
                sprReport_Sheet1.Columns.Item(intColNo).Width = sprReport_Sheet1.Columns.Item(intColNo).GetPreferredWidth
                sprReport_Sheet1.Columns.Item(intColNo + 1).Width = sprReport_Sheet1.Columns.Item(intColNo + 1).GetPreferredWidth

                intColNo = intColNo + 2

                If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
                End If

                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "No."
                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo + 1).Text = "Gross Salary"
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).ColumnSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = "Left Employee"
                sprReport_Sheet1.Columns.Item(intColNo).Width = sprReport_Sheet1.Columns.Item(intColNo).GetPreferredWidth
                sprReport_Sheet1.Columns.Item(intColNo + 1).Width = sprReport_Sheet1.Columns.Item(intColNo + 1).GetPreferredWidth

                intColNo = intColNo + 2

                If intColNo >= sprReport_Sheet1.ColumnCount - 1 Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
                End If

                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "No."
                sprReport_Sheet1.ColumnHeader.Cells(1, intColNo + 1).Text = "Gross Salary"
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).ColumnSpan = 2
                sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text = "Gross Total"
                sprReport_Sheet1.Columns.Item(intColNo).Width = sprReport_Sheet1.Columns.Item(intColNo).GetPreferredWidth
                sprReport_Sheet1.Columns.Item(intColNo + 1).Width = sprReport_Sheet1.Columns.Item(intColNo + 1).GetPreferredWidth

                If cboMonth.SelectedIndex <> -1 Then
                    If blnUseCalendarYearForLeaveManagement = True Then
                        ReportHeaderPanelSetting("Level & Classwise Staff Position For " & cboMonth.Text & " OF " & strSalaryMonthText)
                    Else
                        ReportHeaderPanelSetting("Level & Classwise Staff Position For " & cboMonth.Text & " OF " & frmOrganisationIndex.cboFinancialYear.Text)
                    End If
                    strFromDate = "01/" & intRowNo.ToString & "/" & strSalaryMonthText
                    strToDate = Date.DaysInMonth(Year(DateValue(strFromDate)), Month(DateValue(strFromDate))).ToString & "/" & intRowNo.ToString & "/" & strSalaryMonthText

                    ' These queries use the same date rules as the second variant, but they group
                    ' by organisation, branch and class only.
                    TPFormMain.StrSql = "Select S.AssesseeNo,S.OrgName,s.Branch,S.Class  ,Sum(S.GrossSalary) " _
                        & "as GrossSalary,Count(S.EmployeeID) AS EmployeeCount From " _
                        & " (select (X.FirstName+' '+X.MiddleName+' '+X.LastName ) AS OrgName,X.AssesseeNo,y.* From [DeductorInfo] X Left Join " _
                        & " (Select A.DeductorAssesseeNo,A.EmployeeID,B.Branch,B.Class,B.EmployementType,B.Department,A.GrossSalary From [Monthly Salary Details] A,[EmployeeInfo] B Where  " _
                        & " A.Fy=@FY And A.SalMonth=@SalMonth " _
                        & "And A.EmployeeID=B.EmployeeID And  Convert(datetime,B.JoinDate,103)>='" & Format(DateValue(strFromDate), "MM/dd/yyyy") & "' And " _
                        & " Convert(datetime,B.JoinDate,103)<='" & Format(DateValue(strToDate), "MM/dd/yyyy") & "'"
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            TPFormMain.StrSql = TPFormMain.StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            TPFormMain.StrSql = TPFormMain.StrSql & " And ERUA=0"
                    End Select
                    TPFormMain.StrSql = TPFormMain.StrSql & " ) Y On X.AssesseeNo=Y.DeductorAssesseeNo " _
                        & " ) S "
                    If Trim(strOrganisationCollection) <> "" Then
                        TPFormMain.StrSql = TPFormMain.StrSql & " Where S.AssesseeNo In (" & strOrganisationCollection & ")"
                    End If
                    TPFormMain.StrSql = TPFormMain.StrSql & " Group By " _
                        & "S.AssesseeNo, s.OrgName, S.Branch, S.Class "

                    TPFormMain.CheckDatabaseConnection()
                    Dim sqlnewjoin As New SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
                    sqlnewjoin.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    sqlnewjoin.SelectCommand.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                    sqlnewjoin.Fill(dsNewJoinEmployee, "NewJoinEmployee")

                    TPFormMain.StrSql = "Select S.AssesseeNo,S.OrgName,s.Branch,S.Class  ,Sum(S.GrossSalary) " _
                        & "as GrossSalary,Count(S.EmployeeID) AS EmployeeCount From " _
                        & " (select (X.FirstName+' '+X.MiddleName+' '+X.LastName ) AS OrgName,X.AssesseeNo,y.* From [DeductorInfo] X Left Join " _
                        & " (Select A.DeductorAssesseeNo,A.EmployeeID,B.Branch,B.Class,B.EmployementType,B.Department,A.GrossSalary From [Monthly Salary Details] A,[EmployeeInfo] B Where  " _
                        & " A.Fy=@FY And A.SalMonth=@SalMonth " _
                        & "And A.EmployeeID=B.EmployeeID And  Convert(datetime,case when (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') " _
                        & "then '" & Format(DateValue(strFromDate).AddDays(-1), "dd/MM/yyyy") & "' else LeavingDate end,103) >='" & Format(DateValue(strFromDate), "MM/dd/yyyy") & "' And " _
                        & " Convert(datetime,case when (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') then '" & Format(DateValue(strToDate).AddDays(-1), "dd/MM/yyyy") & "' else LeavingDate end,103) <='" & Format(DateValue(strToDate), "MM/dd/yyyy") & "'"
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            TPFormMain.StrSql = TPFormMain.StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            TPFormMain.StrSql = TPFormMain.StrSql & " And ERUA=0"
                    End Select
                    TPFormMain.StrSql = TPFormMain.StrSql & " ) Y On X.AssesseeNo=Y.DeductorAssesseeNo ) S "
                    If Trim(strOrganisationCollection) <> "" Then
                        TPFormMain.StrSql = TPFormMain.StrSql & " Where S.AssesseeNo In (" & strOrganisationCollection & ")"
                    End If
                    TPFormMain.StrSql = TPFormMain.StrSql & " Group By  S.AssesseeNo, s.OrgName, S.Branch, S.Class"

                    TPFormMain.CheckDatabaseConnection()
                    Dim sqlLeft As New SqlDataAdapter(TPFormMain.StrSql, cnTpForms)
                    sqlLeft.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    sqlLeft.SelectCommand.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                    sqlLeft.Fill(dsLeftEmployee, "LeftEmployee")

                    Dim strOrgName As String = ""
                    Dim strBranchName As String = ""
                    Dim strNewOrgName As String = ""
                    Dim strNewBranchName As String = ""
                    Dim strAssesseeNo As String = ""

                    ' Current staff per organisation, branch and class. Each result row fills one
                    ' class pair of its organisation's and branch's sheet row.
                    TPFormMain.StrSql = "Select S.AssesseeNo,S.OrgName,s.Branch,S.Class  ,Sum(S.GrossSalary) " _
                        & "as GrossSalary,Count(S.EmployeeID) AS EmployeeCount From " _
                        & " (select (X.FirstName+' '+X.MiddleName+' '+X.LastName ) AS OrgName,X.AssesseeNo,y.* From [DeductorInfo] X Left Join " _
                        & " (Select A.DeductorAssesseeNo,A.EmployeeID,B.Branch,B.Class,B.EmployementType,B.Department,A.GrossSalary From [Monthly Salary Details] A,[EmployeeInfo] B Where  " _
                        & " A.Fy=@FY And A.SalMonth=@SalMonth " _
                        & "And A.EmployeeID=B.EmployeeID And  Convert(datetime,JoinDate,103) < '" & Format(DateValue(strFromDate), "MM/dd/yyyy") & " ' And " _
                        & " Convert(datetime,case when (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') then '" & Format(DateValue(strToDate).AddDays(1), "dd/MM/yyyy") & "' else LeavingDate end,103) > '" & Format(DateValue(strToDate), "MM/dd/yyyy") & "'"
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            TPFormMain.StrSql = TPFormMain.StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            TPFormMain.StrSql = TPFormMain.StrSql & " And ERUA=0"
                    End Select
                    TPFormMain.StrSql = TPFormMain.StrSql & " ) Y On X.AssesseeNo=Y.DeductorAssesseeNo  ) S "
                    If Trim(strOrganisationCollection) <> "" Then
                        TPFormMain.StrSql = TPFormMain.StrSql & " Where S.AssesseeNo In (" & strOrganisationCollection & ")"
                    End If
                    TPFormMain.StrSql = TPFormMain.StrSql & " Group By  " _
                        & "S.AssesseeNo, s.OrgName, S.Branch, S.Class "

                    TPFormMain.CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                    Try
                    If sqlReaderTPForms.HasRows = True Then

                        ' intColNo is the sheet row being built in this loop.
                        intColNo = 0

                        Do While sqlReaderTPForms.Read
                            If intColNo >= sprReport_Sheet1.RowCount - 1 Then
                                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                            End If


                            ' Null names are read as empty strings, both for comparison and for
                            ' display.
                            strNewOrgName = (IIf(IsDBNull(sqlReaderTPForms("OrgName")), "", sqlReaderTPForms("OrgName")))
                            strNewBranchName = (IIf(IsDBNull(sqlReaderTPForms("Branch")), "", sqlReaderTPForms("Branch")))

                            ' Empty previous names mark the first result row, which starts at
                            ' sheet row 0 with nothing to flush. A later row whose organisation or
                            ' branch differs flushes the row built so far before moving on.
                            If strBranchName = "" And strOrgName = "" Then
                                intColNo = 0
                            Else
                                If strBranchName <> strNewBranchName Or strOrgName <> strNewOrgName Then
                                    ' The flush finds joiners and leavers by organisation and
                                    ' branch only. It uses strAssesseeNo and the branch text
                                    ' already on the sheet, and reads the first matching row of
                                    ' each table.
                                    strSearchString = "AssesseeNo=" & strAssesseeNo & " And Branch='" & sprReport_Sheet1.Cells(intColNo, 1).Text & "'"
                                    If dsNewJoinEmployee.Tables(0).Select(strSearchString).Length > 0 Then
                                        sprReport_Sheet1.Cells(intColNo, intGrandColNo).Text = IIf(IsDBNull(dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount")), 0, dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount"))
                                        sprReport_Sheet1.Cells(intColNo, intGrandColNo + 1).Text = IIf(IsDBNull(dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary")), 0, dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary"))

                                        intTotal = intTotal + sprReport_Sheet1.Cells(intColNo, intGrandColNo).Value
                                        dblGrossTotal = dblGrossTotal + sprReport_Sheet1.Cells(intColNo, intGrandColNo + 1).Value
                                    End If

                                    If dsLeftEmployee.Tables(0).Select(strSearchString).Length > 0 Then
                                        sprReport_Sheet1.Cells(intColNo, intGrandColNo + 2).Text = IIf(IsDBNull(dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount")), 0, dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount"))
                                        sprReport_Sheet1.Cells(intColNo, intGrandColNo + 3).Text = IIf(IsDBNull(dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary")), 0, dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary"))

                                        intTotal = intTotal - sprReport_Sheet1.Cells(intColNo, intGrandColNo + 2).Value
                                        dblGrossTotal = dblGrossTotal - sprReport_Sheet1.Cells(intColNo, intGrandColNo + 3).Value
                                    End If

                                    ' Gross Total is the sum of the class counts on this row plus
                                    ' joiners minus leavers, and the same for gross salary. Both
                                    ' totals then reset, and the sheet row advances so the
                                    ' incoming result row starts the next one.
                                    sprReport_Sheet1.Cells(intColNo, intGrandColNo + 4).Text = intTotal
                                    sprReport_Sheet1.Cells(intColNo, intGrandColNo + 5).Text = dblGrossTotal
                                    intTotal = 0
                                    dblGrossTotal = 0
                                    intColNo = intColNo + 1

                                End If
                            End If
                            ' This row's keys are kept for the next comparison and for the final
                            ' flush. The names are written again for every row of the group, to
                            ' the same cells.
                            strBranchName = strNewBranchName
                            strOrgName = strNewOrgName
                            strAssesseeNo = sqlReaderTPForms("AssesseeNo").ToString
                            sprReport_Sheet1.Cells(intColNo, 0).Text = strNewOrgName
                            sprReport_Sheet1.Cells(intColNo, 1).Text = strNewBranchName
                            Rowtotal = 2
                            ' Rowtotal walks the No. column of each class pair. The result row's
                            ' class, with null read as empty, is matched against the row-0 caption
                            ' and written to the first pair that equals it. A class with no
                            ' matching caption adds nothing to the row or its totals.
                            For Rowtotal = 2 To intGrandColNo - 1 Step 2
                                If IIf(IsDBNull(sqlReaderTPForms("Class")), "", sqlReaderTPForms("Class")) = sprReport_Sheet1.ColumnHeader.Cells(0, Rowtotal).Text Then
                                    sprReport_Sheet1.Cells(intColNo, Rowtotal).Text = IIf(IsDBNull(sqlReaderTPForms("EmployeeCount")), 0, sqlReaderTPForms("EmployeeCount"))
                                    sprReport_Sheet1.Cells(intColNo, Rowtotal + 1).Text = IIf(IsDBNull(sqlReaderTPForms("GrossSalary")), 0, sqlReaderTPForms("GrossSalary"))
                                    intTotal = intTotal + Val(sprReport_Sheet1.Cells(intColNo, Rowtotal).Value)
                                    dblGrossTotal = dblGrossTotal + Val(sprReport_Sheet1.Cells(intColNo, Rowtotal + 1).Value)
                                    Exit For
                                End If

                            Next

                        Loop
                        ' No change of organisation or branch follows the last result row, so the
                        ' final sheet row is flushed here with the same lookups and totals. This
                        ' runs only when the reader returned rows.
                        strSearchString = "AssesseeNo=" & strAssesseeNo & " And Branch='" & sprReport_Sheet1.Cells(intColNo, 1).Text & "'"
                        If dsNewJoinEmployee.Tables(0).Select(strSearchString).Length > 0 Then
                            sprReport_Sheet1.Cells(intColNo, intGrandColNo).Text = IIf(IsDBNull(dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount")), 0, dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount"))
                            sprReport_Sheet1.Cells(intColNo, intGrandColNo + 1).Text = IIf(IsDBNull(dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary")), 0, dsNewJoinEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary"))
                            intTotal = intTotal + sprReport_Sheet1.Cells(intColNo, intGrandColNo).Value
                            dblGrossTotal = dblGrossTotal + sprReport_Sheet1.Cells(intColNo, intGrandColNo + 1).Value
                        End If
                        If dsLeftEmployee.Tables(0).Select(strSearchString).Length > 0 Then
                            sprReport_Sheet1.Cells(intColNo, intGrandColNo + 2).Text = IIf(IsDBNull(dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount")), 0, dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("EmployeeCount"))
                            sprReport_Sheet1.Cells(intColNo, intGrandColNo + 3).Text = IIf(IsDBNull(dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary")), 0, dsLeftEmployee.Tables(0).Select(strSearchString)(0).Item("GrossSalary"))
                            intTotal = intTotal - sprReport_Sheet1.Cells(intColNo, intGrandColNo + 2).Value
                            dblGrossTotal = dblGrossTotal - sprReport_Sheet1.Cells(intColNo, intGrandColNo + 3).Value
                        End If
                        sprReport_Sheet1.Cells(intColNo, intGrandColNo + 4).Text = intTotal
                        sprReport_Sheet1.Cells(intColNo, intGrandColNo + 5).Text = dblGrossTotal
                    End If

                    Finally
                    sqlReaderTPForms.Close()
                    End Try
                    sprReport_Sheet1.Columns.Item(0).Width = sprReport_Sheet1.Columns.Item(0).GetPreferredWidth
                    sprReport_Sheet1.Columns.Item(1).Width = sprReport_Sheet1.Columns.Item(1).GetPreferredWidth
                    ' Removes the last column. In the 3-class example, the growth checks take the
                    ' sheet to 15 columns while the Gross Total pair ends at column 13, so 14
                    ' columns remain.
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount - 1

                    ' This applies the same saved layout as the first variant. Columns without a
                    ' saved entry keep their preferred widths.
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag).Length > 0 Then
                        For intColNo = 0 To sprReport_Sheet1.ColumnCount - 1
                            If sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text = "" Then
                                strColumnHeader = sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text
                            Else
                                If sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text <> "" Then
                                    strColumnHeader = sprReport_Sheet1.ColumnHeader.Cells(0, intColNo).Text & " - " & sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text
                                Else
                                    strColumnHeader = sprReport_Sheet1.ColumnHeader.Cells(0, intColNo - 1).Text & "-" & sprReport_Sheet1.ColumnHeader.Cells(1, intColNo).Text
                                End If
                            End If

                            If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'").Length > 0 Then
                                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'")(0).Item("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'")(0).Item("ColumnVisibleValue")) = True Then
                                    sprReport_Sheet1.Columns.Item(intColNo).Visible = True
                                    sprReport_Sheet1.Columns.Item(intColNo).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'")(0).Item("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnHeader & "'")(0).Item("ColumnWidth"))
                                Else
                                    sprReport_Sheet1.Columns.Item(intColNo).Visible = False
                                End If
                            End If
                        Next
                    End If
                End If


        End Select
        Cursor = Cursors.Default
    End Sub
#End Region

End Class
