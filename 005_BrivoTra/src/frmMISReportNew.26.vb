' Builds the two Flexible Benefit Plan reports in the form's spread sheet: a month view with one
' line per employee, and a full-year view with one line per salary month per employee plus a
' subtotal line. Each view lists every allowance flagged as FBP-applicable as an Available/Claimed
' column pair. It fetches one joined result of employee, monthly salary and allowance-revision
' rows. It then works out each Available figure in memory by DataTable filters over that result.
' Finally it applies the column visibility and widths saved in dsReportStructure for the report,
' or auto-fits every column when none are saved.
#Region "Imports"
Imports System
Imports System.Data
Imports System.String
Imports System.Data.SqlClient

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.Drawing
#End Region


Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

#Region "Flexible Plan Details"

    ''' <summary>
    ''' Fills sprReport_Sheet1 for whichever FBP report ChildTag selects and shows a wait cursor
    ''' while it runs. It reads the form's combo boxes, sort flags and deductor ids. It uses
    ''' LoadAllowancesAndDeductions to refresh dsAllowance before any allowance column is built.
    ''' </summary>
    Private Sub FlexiblePlanDetails()
        Cursor = Cursors.WaitCursor
        Dim intDtl As Integer
        Dim strAllwSQL As String
        ' ChildTag is compared with the Tag of each menu item. A tag that matches neither case
        ' leaves the sheet untouched, and only the cursor is reset.
        Select Case ChildTag
            Case ForSelectedMonthOfFYToolStripMenuItem1.Tag
                ReportHeaderPanelSetting("Flexible Benefit Plan Details")

                ' Dropping the counts to zero before setting ten discards every cell, span and
                ' header left by an earlier report.
                sprReport_Sheet1.ColumnCount = 0
                sprReport_Sheet1.ColumnCount = 10

                sprReport_Sheet1.RowCount = 0
                sprReport_Sheet1.RowCount = 10

                ' Header row 0 holds the fixed titles and the allowance names. Header row 1 holds
                ' the Available/Claimed captions that sit under each allowance.
                sprReport_Sheet1.ColumnHeader.RowCount = 2
                sprReport_Sheet1.ColumnHeader.Visible = True
                sprReport_Sheet1.RowHeader.Visible = False

                sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "Department"
                sprReport_Sheet1.Columns(0).AllowAutoFilter = True
                ' Always-merge joins equal adjacent department cells into one block, so employees
                ' of a department appear grouped under a single label.
                sprReport_Sheet1.Columns(0).MergePolicy = MergePolicy.Always
                sprReport_Sheet1.ColumnHeader.Cells(0, 1).Text = "Emp.Code"
                sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = "Employee Name"


                Dim tmpMajorHead As New DataTable
                Dim intCol As Integer = 3
                Dim intRow As Integer
                Dim intTmp As Integer

                LoadAllowancesAndDeductions()
                ' Gives the distinct (SalaryDetails, FBPApplicable) pairs. Only those with
                ' FBPApplicable=1 become columns, in the order the distinct table returns them.
                tmpMajorHead = dsAllowance.Tables(0).DefaultView.ToTable(True, "SalaryDetails", "FBPApplicable")

                ' Two column lists are grown side by side. strAllwSQL reads each allowance's
                ' entitled amount from the revision table. StrSql reads the same allowance's
                ' claim, stored in a column named with an " FBP" suffix.
                strAllwSQL = "Select EmployeeID As PayScaleID ,AY,MonthNo "
                StrSql = "Select MonthID, EmployeeID,SalMonth "


                Dim oNumCellType As New FarPoint.Win.Spread.CellType.NumberCellType
                ' The one number cell type is reused for every value cell and for the total row,
                ' so the fraction setting applies across the whole report.
                If blnExcludeFraction Then oNumCellType.DecimalPlaces = 0 Else oNumCellType.DecimalPlaces = 2

                If tmpMajorHead.Select("FBPApplicable=1").Length > 0 Then
                    For intDtl = 0 To tmpMajorHead.Select("FBPApplicable=1").Length - 1
                        ' Widens the sheet two columns at a time whenever the next pair would not
                        ' fit in the ten starting columns.
                        If intCol >= sprReport_Sheet1.ColumnCount - 1 Then
                            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
                        End If
                        sprReport_Sheet1.ColumnHeader.Cells(0, intCol).Text = tmpMajorHead.Select("FBPApplicable=1")(intDtl)("SalaryDetails")
                        sprReport_Sheet1.ColumnHeader.Cells(0, intCol).ColumnSpan = 2
                        sprReport_Sheet1.ColumnHeader.Cells(1, intCol).Text = "Available"
                        sprReport_Sheet1.ColumnHeader.Cells(1, intCol + 1).Text = "Claimed"

                        ' With allowances "Medical" and "LTA", the lists end as "...,MonthNo
                        ' ,[Medical],[LTA]" and "...,SalMonth ,[Medical FBP],[LTA FBP]". The pairs
                        ' fill columns 3-4 and 5-6.
                        strAllwSQL = strAllwSQL + ",[" + tmpMajorHead.Select("FBPApplicable=1")(intDtl)("SalaryDetails") + "]"
                        StrSql = StrSql + ",[" + tmpMajorHead.Select("FBPApplicable=1")(intDtl)("SalaryDetails") + " FBP]"
                        intCol = intCol + 2
                    Next
                    ' Trims the sheet to exactly the header pairs written. With two allowances
                    ' intCol ends at 7, so columns 0 to 6 remain.
                    sprReport_Sheet1.ColumnCount = intCol
                    ' With no month chosen, Exit Select leaves the whole ChildTag case at this
                    ' point. The headers stay, but no data, total row or saved layout is applied.
                    If cboMonth.SelectedIndex = -1 Then
                        Exit Select
                    End If
                    Dim da As SqlDataAdapter = New SqlDataAdapter  'instantiate data adapter
                    Dim ds As New DataSet   'Instantiate data set
                    Dim dt As New DataTable

                    ' Index 0 fetches only the salary rows whose SalMonth equals the chosen month
                    ' text. Any other index fetches every salary row with MonthID up to that
                    ' index, because the carry-forward figures below need the earlier months'
                    ' claims.
                    If cboMonth.SelectedIndex = 0 Then
                        ' The revision rows B are left-joined on the employee alone. As a result
                        ' each salary-month row is repeated once for every revision the employee
                        ' has up to @FY, and a salary row with no revision keeps null revision
                        ' columns.
                        StrSql = "Select D.FirstName+' '+IsNull(D.MiddleName,'')+ ' '+IsNull(D.LastName,'') As Name ,D.Department,D.EmpID,D.ERUA,D.SrNo,C.* From [EmployeeInfo] D " & _
                       " INNER JOIN (" & StrSql + ", B.* From  [Monthly Salary Details] " + _
                       " LEFT JOIN (" & strAllwSQL + " From [Deductor Salray Detail] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                       " And AY <=@FY ) B " + _
                       "  On EmployeeID=B.PayScaleID  " + _
                       " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                       " And FY=@FY" + _
                       " And SalMonth=@SalMonth ) C" + _
                       " On D.EmployeeID =C.EmployeeID" + _
                       " Where D.DeductorID=" & intDeductorId.ToString
                    Else
                        StrSql = "Select D.FirstName+' '+IsNull(D.MiddleName,'')+ ' '+IsNull(D.LastName,'') As Name ,D.Department,D.EmpID,D.ERUA,D.SrNo,C.* From [EmployeeInfo] D " & _
                       " INNER JOIN (" & StrSql + ", B.* From  [Monthly Salary Details] " + _
                       " LEFT JOIN (" & strAllwSQL + " From [Deductor Salray Detail] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                       " And AY <=@FY ) B " + _
                       "  On EmployeeID=B.PayScaleID  " + _
                       " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                       " And FY=@FY" + _
                       " And MonthID<=" & cboMonth.SelectedIndex.ToString & " ) C" + _
                       " On D.EmployeeID =C.EmployeeID" + _
                       " Where D.DeductorID=" & intDeductorId.ToString
                    End If

                    ' The branch filter is applied only for a real branch choice above index 0.
                    ' Its parameter is added further down under the same condition.
                    If cboBranch.SelectedIndex > 0 Then
                        StrSql = StrSql + " And D.Branch=@Branch"
                    End If

                    ' varRUSDA narrows the employees by ERUA. Show_R also admits a null ERUA, and
                    ' any other setting adds no filter.
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            StrSql = StrSql & " And (D.ERUA=1 Or D.ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            StrSql = StrSql & " And D.ERUA=0"
                    End Select
                    ' This ordering decides the order of lines in the sheet, because the distinct
                    ' employee table below keeps the order of first appearance.
                    If blnAlwaysSortEmployeeByCode = True Then
                        StrSql = StrSql & " Order By D.EmpCode"
                    ElseIf blnSortEmployeeBySrNo = True Then
                        StrSql = StrSql & " Order By D.SrNo"
                    Else
                        StrSql = StrSql & " Order By D.FirstName,D.MiddleName,D.LastName"
                    End If
                    CheckDatabaseConnection()
                    da = New SqlDataAdapter(StrSql, cnTpForms)
                    ' @FY is the first four characters of the financial-year text, compared with
                    ' both FY and AY. The same four characters are used in every in-memory filter
                    ' below.
                    da.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    ' @SalMonth is only bound when the single-month form of the query, the only
                    ' one that names it, was built.
                    If cboMonth.SelectedIndex = 0 Then da.SelectCommand.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                    If cboBranch.SelectedIndex > 0 Then da.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
                    da.Fill(ds, "FBP")
                    ' Reduces the repeated joined rows to one row per employee, giving one sheet
                    ' line each.
                    dt = ds.Tables(0).DefaultView.ToTable(True, "EmployeeID")

                    Dim strFilter As String
                    Dim strName As String
                    Dim sngValue As Double


                    For intRow = 0 To dt.Rows.Count - 1
                        ' The test uses less-than, so with ten starting rows it holds on every
                        ' pass. The sheet gains one row per employee.
                        If intRow < sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                        strFilter = "EmployeeID=" & dt.Rows(intRow)("EmployeeID").ToString & ""

                        ' The identifying fields are the same on every joined row of an employee,
                        ' so the first matching row is read, with nulls shown as blank.
                        sprReport_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0)("Department")), "", ds.Tables(0).Select(strFilter)(0)("Department"))
                        sprReport_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0)("EmpID")), "", ds.Tables(0).Select(strFilter)(0)("EmpID"))
                        sprReport_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0)("Name")), "", ds.Tables(0).Select(strFilter)(0)("Name"))

                        For intCol = 3 To sprReport_Sheet1.ColumnCount - 1 Step 2
                            ' The allowance name is taken from the top header of the first column
                            ' of each pair, one pair per loop.
                            strName = sprReport_Sheet1.ColumnHeader.Cells(0, intCol).Text
                            ' Case A covers an employee with a revision in this AY at or before
                            ' the chosen month. The starting value is the allowance amount of the
                            ' newest such revision.
                            If ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString, "MonthNo DESC").Length > 0 Then
                                sngValue = IIf(IsDBNull(ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString, "MonthNo DESC")(0)(strName)), 0, ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString, "MonthNo DESC")(0)(strName))
                                ' Carry-forward is decided by the newest dsAllowance setting for
                                ' this allowance with FinancialYear not after the selected year.
                                ' For month index 0 the single-month amount is kept as it is.
                                If cboMonth.SelectedIndex > 0 And dsAllowance.Tables(0).Select("SalaryDetails='" & strName & "' And FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(0)("FBPCarryForward") = True Then
                                    Dim iFromMonth As Integer = cboMonth.SelectedIndex
                                    ' With carry-forward, revisions dated before the selected
                                    ' month are added, newest first. Each is weighted by
                                    ' iFromMonth minus its MonthNo, and iFromMonth
                                    ' then moves to that revision's MonthNo.
                                    For i = 0 To ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNo<=" & (cboMonth.SelectedIndex - 1).ToString, "MonthNo DESC").Length - 1
                                        ' With the month at 5 and revisions at MonthNo 3 (1000)
                                        ' and 0 (800), the start is 1000. The loop adds (5-3)*1000
                                        ' and then (3-0)*800, giving 5400. Repeats of the same
                                        ' revision, caused by the join, add nothing because their
                                        ' weight becomes 5-5, 3-3 or 0-0.
                                        Dim iToMonth As Integer = ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNO<=" & (cboMonth.SelectedIndex - 1).ToString, "MonthNo DESC")(i)("MonthNo")
                                        sngValue = sngValue + ((iFromMonth - iToMonth) * IIf(IsDBNull(ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNO<=" & (cboMonth.SelectedIndex - 1).ToString, "MonthNo DESC")(i)(strName)), 0, ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNO<=" & (cboMonth.SelectedIndex - 1).ToString, "MonthNo DESC")(i)(strName)))
                                        iFromMonth = iToMonth
                                    Next
                                    ' Taking distinct (EmployeeID, MonthID, claim) rows removes
                                    ' the join repeats, so each month's claim is summed once.
                                    Dim dtClaims As DataTable = ds.Tables(0).DefaultView.ToTable(True, "EmployeeID", "MonthID", strName + " FBP")
                                    ' Claims of months before the chosen one are summed. Compute
                                    ' returns DBNull when nothing matches, which is treated as 0.
                                    Dim dblValue As Double = IIf(IsDBNull(dtClaims.Compute("Sum([" + strName + " FBP])", strFilter & " And MonthID<" & cboMonth.SelectedIndex.ToString)), 0, dtClaims.Compute("Sum([" + strName + " FBP])", strFilter & " And MonthID<" & cboMonth.SelectedIndex.ToString))
                                    ' The balance never goes below zero. For example, 5400 accrued
                                    ' against 6000 claimed shows 0.
                                    sngValue = IIf((sngValue - dblValue) <= 0, 0, (sngValue - dblValue))
                                End If
                            Else
                                ' Case B covers no revision in this AY up to the month. The amount
                                ' comes from the newest revision at or before the year by AY and
                                ' then MonthNo, and is 0 when no row matches.
                                If ds.Tables(0).Select(strFilter & " And AY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' ").Length = 0 Then sngValue = 0 Else sngValue = IIf(IsDBNull(ds.Tables(0).Select(strFilter & " And AY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' ", "AY DESC,MonthNo DESC")(0)(strName)), 0, ds.Tables(0).Select(strFilter & " And AY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' ", "AY DESC,MonthNo DESC")(0)(strName))
                                If cboMonth.SelectedIndex > 0 And dsAllowance.Tables(0).Select("SalaryDetails='" & strName & "' And FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(0)("FBPCarryForward") = True Then
                                    ' A single amount is counted for months 0 to the chosen index.
                                    ' For example, 800 with index 5 becomes 800 + 5*800 = 4800
                                    ' before claims are taken off.
                                    sngValue = sngValue + ((cboMonth.SelectedIndex - 0) * sngValue)
                                    Dim dtClaims As DataTable = ds.Tables(0).DefaultView.ToTable(True, "EmployeeID", "MonthID", strName + " FBP")
                                    Dim dblValue As Double = IIf(IsDBNull(dtClaims.Compute("Sum([" + strName + " FBP])", strFilter & " And MonthID<" & cboMonth.SelectedIndex.ToString)), 0, dtClaims.Compute("Sum([" + strName + " FBP])", strFilter & " And MonthID<" & cboMonth.SelectedIndex.ToString))
                                    sngValue = IIf((sngValue - dblValue) <= 0, 0, (sngValue - dblValue))
                                End If
                            End If
                            sprReport_Sheet1.Cells(intRow, intCol).Value = sngValue
                            sprReport_Sheet1.Cells(intRow, intCol).CellType = oNumCellType
                            ' Claimed shows this employee's claim for the chosen month only, or 0
                            ' when no salary row for that month was fetched.
                            If ds.Tables(0).Select(strFilter & " And SalMonth='" & cboMonth.Text & "'").Length = 0 Then sprReport_Sheet1.Cells(intRow, intCol + 1).Value = 0 Else sprReport_Sheet1.Cells(intRow, intCol + 1).Value = IIf(IsDBNull(ds.Tables(0).Select(strFilter & " And SalMonth='" & cboMonth.Text & "'")(0)(strName & " FBP")), 0, ds.Tables(0).Select(strFilter & " And SalMonth='" & cboMonth.Text & "'")(0)(strName & " FBP"))
                            sprReport_Sheet1.Cells(intRow, intCol + 1).CellType = oNumCellType
                        Next
                    Next
                End If
                ' The total line goes directly under the last filled row. When no allowance is
                ' FBP-applicable, no rows are filled and it lands on row 0.
                intRow = sprReport_Sheet1.NonEmptyRowCount
                If intRow >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                ' The label spans the Department and Emp.Code columns, so the name column stays
                ' free.
                sprReport_Sheet1.Cells(intRow, 0).Text = "Total"
                sprReport_Sheet1.Cells(intRow, 0).ColumnSpan = 2
                ' Draws a one-width black line on the top, right and bottom of every cell in the
                ' total line, with none on the left.
                sprReport_Sheet1.Cells(intRow, 0, intRow, sprReport_Sheet1.ColumnCount - 1).Border = New LineBorder(Color.Black, 1, False, True, True, True)
                sprReport_Sheet1.Cells(intRow, 0, intRow, sprReport_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                ' Each value column from 3 on is totalled by adding the Val of every cell text
                ' above the total line.
                For intDtl = 3 To sprReport_Sheet1.ColumnCount - 1
                    sprReport_Sheet1.Cells(intRow, intDtl).CellType = oNumCellType
                    For intTmp = 0 To intRow - 1
                        sprReport_Sheet1.Cells(intRow, intDtl).Text = Val(sprReport_Sheet1.Cells(intRow, intDtl).Text) + Val(sprReport_Sheet1.Cells(intTmp, intDtl).Text)
                    Next
                Next
                ' Saved settings are looked up by ParentTag, ChildTag and a column name. Columns
                ' without a saved row keep their current visibility and width.
                If dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + "").Length > 0 Then
                    For intDtl = 0 To sprReport_Sheet1.ColumnCount - 1
                        Dim strCol As String
                        ' The key is the top header for plain columns. Under "Medical" it becomes
                        ' "Medical - Available" for the first column of the pair. The second
                        ' column has an empty top cell, so its key is built from the previous
                        ' column as "Medical-Claimed", without spaces.
                        If sprReport_Sheet1.ColumnHeader.Cells(1, intDtl).Text = "" Then
                            strCol = sprReport_Sheet1.ColumnHeader.Cells(0, intDtl).Text
                        Else
                            If sprReport_Sheet1.ColumnHeader.Cells(0, intDtl).Text <> "" Then
                                strCol = sprReport_Sheet1.ColumnHeader.Cells(0, intDtl).Text + " - " + sprReport_Sheet1.ColumnHeader.Cells(1, intDtl).Text
                            Else
                                strCol = sprReport_Sheet1.ColumnHeader.Cells(0, intDtl - 1).Text + "-" + sprReport_Sheet1.ColumnHeader.Cells(1, intDtl).Text
                            End If
                        End If
                        If dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + " And ColumnName='" + strCol + "'").Length > 0 Then
                            ' A null ColumnVisibleValue counts as hidden. A visible column with a
                            ' null ColumnWidth is given width 0.
                            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + " And ColumnName='" + strCol + "'")(0)("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + " And ColumnName='" + strCol + "'")(0)("ColumnVisibleValue")) = True Then
                                sprReport_Sheet1.Columns(intDtl).Visible = True
                                sprReport_Sheet1.Columns(intDtl).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + " And ColumnName='" + strCol + "'")(0)("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + " And ColumnName='" + strCol + "'")(0)("ColumnWidth"))
                            Else
                                sprReport_Sheet1.Columns(intDtl).Visible = False
                            End If
                        End If
                    Next
                Else
                    ' Without saved settings, every column is sized to fit its own contents.
                    sprReport_Sheet1.Columns(0, sprReport_Sheet1.ColumnCount - 1).Width = sprReport_Sheet1.Columns(0, sprReport_Sheet1.ColumnCount - 1).GetPreferredWidth()
                End If
            ' The year view lists every salary month of the financial year for each employee,
            ' without the month or branch filters. Each employee's lines are closed by a subtotal
            ' line.
            Case ForSelectedEmployeeToolStripMenuItem1.Tag
                ReportHeaderPanelSetting("Employeewise Flexible Benefits Utilisation for the F.Y." + frmOrganisationIndex.cboFinancialYear.Text)
                sprReport_Sheet1.ColumnCount = 0
                sprReport_Sheet1.ColumnCount = 10

                sprReport_Sheet1.RowCount = 0
                sprReport_Sheet1.RowCount = 10

                sprReport_Sheet1.ColumnHeader.RowCount = 2
                sprReport_Sheet1.ColumnHeader.Visible = True
                sprReport_Sheet1.RowHeader.Visible = False

                ' The first four columns merge equal adjacent cells, so an employee's months
                ' appear under a single Branch, Department, Code and Name block.
                sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "Branch"
                sprReport_Sheet1.Columns(0).AllowAutoFilter = True
                sprReport_Sheet1.Columns(0).MergePolicy = MergePolicy.Always
                sprReport_Sheet1.ColumnHeader.Cells(0, 1).Text = "Department"
                sprReport_Sheet1.Columns(1).AllowAutoFilter = True
                sprReport_Sheet1.Columns(1).MergePolicy = MergePolicy.Always
                sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = "Emp.Code"
                sprReport_Sheet1.Columns(2).AllowAutoFilter = True
                sprReport_Sheet1.Columns(2).MergePolicy = MergePolicy.Always
                sprReport_Sheet1.ColumnHeader.Cells(0, 3).Text = "Emp.Name"
                sprReport_Sheet1.Columns(3).AllowAutoFilter = True
                sprReport_Sheet1.Columns(3).MergePolicy = MergePolicy.Always
                sprReport_Sheet1.ColumnHeader.Cells(0, 4).Text = "Month"

                Dim tmpMajorHead As New DataTable
                ' Allowance pairs start after the Month column here, at column 5 rather than 3.
                Dim intCol As Integer = 5

                LoadAllowancesAndDeductions()
                tmpMajorHead = dsAllowance.Tables(0).DefaultView.ToTable(True, "SalaryDetails", "FBPApplicable")

                strAllwSQL = "Select EmployeeID As PayScaleID ,AY,MonthNo "
                StrSql = "Select MonthID, EmployeeID,SalMonth "
                If tmpMajorHead.Select("FBPApplicable=1").Length > 0 Then
                    strAllwSQL = "Select EmployeeID As PayScaleID ,AY,MonthNo "
                    StrSql = "Select MonthID, EmployeeID,SalMonth "
                    For intDtl = 0 To tmpMajorHead.Select("FBPApplicable=1").Length - 1
                        If intCol >= sprReport_Sheet1.ColumnCount - 1 Then
                            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 2
                        End If

                        sprReport_Sheet1.ColumnHeader.Cells(0, intCol).Text = tmpMajorHead.Select("FBPApplicable=1")(intDtl)("SalaryDetails")
                        sprReport_Sheet1.ColumnHeader.Cells(0, intCol).ColumnSpan = 2
                        sprReport_Sheet1.ColumnHeader.Cells(1, intCol).Text = "Available"
                        sprReport_Sheet1.ColumnHeader.Cells(1, intCol + 1).Text = "Claimed"

                        strAllwSQL = strAllwSQL + ",[" + tmpMajorHead.Select("FBPApplicable=1")(intDtl)("SalaryDetails") + "]"
                        StrSql = StrSql + ",[" + tmpMajorHead.Select("FBPApplicable=1")(intDtl)("SalaryDetails") + " FBP]"
                        intCol = intCol + 2
                    Next
                    sprReport_Sheet1.ColumnCount = intCol
                    Dim da As SqlDataAdapter = New SqlDataAdapter  'instantiate data adapter
                    Dim ds As New DataSet   'Instantiate data set
                    Dim dt As New DataTable

                    Dim oNumCellType As New FarPoint.Win.Spread.CellType.NumberCellType
                    If blnExcludeFraction Then oNumCellType.DecimalPlaces = 0 Else oNumCellType.DecimalPlaces = 2

                    ' Only FY limits the salary rows, so every month of the year, with its repeats
                    ' from the revision join, is fetched for each employee.
                    StrSql = "Select D.FirstName+' '+IsNull(D.MiddleName,'')+ ' '+IsNull(D.LastName,'') As Name ,D.Department,D.EmpID,D.Branch,D.ERUA,D.SrNo,C.* From [EmployeeInfo] D " & _
                        " INNER JOIN (" & StrSql + ", B.* From  [Monthly Salary Details] " + _
                        " LEFT JOIN (" & strAllwSQL + " From [Deductor Salray Detail] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                        " And AY <=@FY ) B " + _
                        "  On EmployeeID=B.PayScaleID  " + _
                        " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                        " And FY=@FY" + _
                        " ) C" + _
                        " On D.EmployeeID =C.EmployeeID" + _
                        " Where D.DeductorID=" & intDeductorId.ToString
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            StrSql = StrSql & " And (D.ERUA=1 Or D.ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            StrSql = StrSql & " And D.ERUA=0"
                    End Select
                    If blnAlwaysSortEmployeeByCode = True Then
                        StrSql = StrSql & " Order By D.EmpCode"
                    ElseIf blnSortEmployeeBySrNo = True Then
                        StrSql = StrSql & " Order By D.SrNo"
                    Else
                        StrSql = StrSql & " Order By D.FirstName,D.MiddleName,D.LastName"
                    End If
                    CheckDatabaseConnection()
                    da = New SqlDataAdapter(StrSql, cnTpForms)
                    da.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    da.Fill(ds, "FBP")


                    ' dt gives one entry per employee in the query's sort order. dtMonths gives
                    ' one entry per employee and salary month, with the join repeats removed.
                    dt = ds.Tables(0).DefaultView.ToTable(True, "EmployeeID")
                    Dim strName As String
                    Dim intRow As Integer
                    Dim intIndx As Integer
                    Dim strFilter As String
                    Dim intCurrMonth As Integer
                    Dim sngValue As Double
                    Dim iFromMonth As Integer
                    Dim iToMonth As Integer
                    Dim dtMonths As DataTable = ds.Tables(0).DefaultView.ToTable(True, "EmployeeID", "MonthID", "SalMonth")

                    For i = 0 To dt.Rows.Count - 1
                        strFilter = "EmployeeID=" & dt.Rows(i)(0).ToString & ""
                        ' Remembers the first sheet row of this employee, so the subtotal can add
                        ' up just that employee's month lines.
                        intIndx = intRow
                        ' One sheet line is written per salary month of this employee, in MonthID
                        ' order. MonthID >= 0 filters nothing; it only supplies the sort order.
                        For j = 0 To dtMonths.Select(strFilter + " And MonthID >= " & 0, "MonthID ASC").Length - 1
                            ' Adds a row whenever the next line would reach the last row, keeping
                            ' a spare row below the line being written.
                            If intRow >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                            sprReport_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0)("Branch")), "", ds.Tables(0).Select(strFilter)(0)("Branch"))
                            sprReport_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0)("Department")), "", ds.Tables(0).Select(strFilter)(0)("Department"))
                            sprReport_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0)("EmpID")), "", ds.Tables(0).Select(strFilter)(0)("EmpID"))
                            sprReport_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(ds.Tables(0).Select(strFilter)(0)("Name")), "", ds.Tables(0).Select(strFilter)(0)("Name"))
                            sprReport_Sheet1.Cells(intRow, 4).Text = dtMonths.Select(strFilter + " And MonthID>=" & 0, "MonthID ASC")(j)("SalMonth")
                            ' MonthID of the line being written takes the place of the selected
                            ' month index in the Available calculation. For example, the line for
                            ' MonthID 5 accrues months 0 to 5 and subtracts claims of months 0 to
                            ' 4.
                            intCurrMonth = dtMonths.Select(strFilter + " And MonthID>=" & 0, "MonthID ASC")(j)("MonthID")

                            For intCol = 5 To sprReport_Sheet1.ColumnCount - 1 Step 2
                                strName = sprReport_Sheet1.ColumnHeader.Cells(0, intCol).Text
                                ' Same two cases as the month view. A revision in this AY at or
                                ' before the line's month is weighted month by month, and
                                ' otherwise one older amount is spread over the months.
                                If ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNo<=" & intCurrMonth.ToString, "MonthNo DESC").Length > 0 Then
                                    sngValue = IIf(IsDBNull(ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNo<=" & intCurrMonth.ToString, "MonthNo DESC")(0)(strName)), 0, ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNo<=" & intCurrMonth.ToString, "MonthNo DESC")(0)(strName))
                                    If intCurrMonth > 0 And dsAllowance.Tables(0).Select("SalaryDetails='" & strName & "' And FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(0)("FBPCarryForward") = True Then
                                        iFromMonth = intCurrMonth
                                        For iRcnt = 0 To ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNo<=" & (intCurrMonth - 1).ToString, "MonthNo DESC").Length - 1
                                            iToMonth = ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNO<=" & (intCurrMonth - 1).ToString, "MonthNo DESC")(iRcnt)("MonthNo")
                                            ' A revision's amount is multiplied by the months
                                            ' until the next newer revision or the line's month.
                                            ' Repeated rows of one revision get weight zero once
                                            ' iFromMonth has moved to it.
                                            sngValue = sngValue + ((iFromMonth - iToMonth) * IIf(IsDBNull(ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNO<=" & (intCurrMonth - 1).ToString, "MonthNo DESC")(iRcnt)(strName)), 0, ds.Tables(0).Select(strFilter & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNO<=" & (intCurrMonth - 1).ToString, "MonthNo DESC")(iRcnt)(strName)))
                                            iFromMonth = iToMonth
                                        Next
                                        Dim dtClaims As DataTable = ds.Tables(0).DefaultView.ToTable(True, "EmployeeID", "MonthID", strName + " FBP")
                                        Dim dblValue As Double = IIf(IsDBNull(dtClaims.Compute("Sum([" + strName + " FBP])", strFilter & " And MonthID<" & intCurrMonth.ToString)), 0, dtClaims.Compute("Sum([" + strName + " FBP])", strFilter & " And MonthID<" & intCurrMonth.ToString))
                                        sngValue = IIf((sngValue - dblValue) <= 0, 0, (sngValue - dblValue))
                                    End If
                                Else
                                    If ds.Tables(0).Select(strFilter & " And AY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' ").Length = 0 Then sngValue = 0 Else sngValue = IIf(IsDBNull(ds.Tables(0).Select(strFilter & " And AY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' ", "AY DESC,MonthNo DESC")(0)(strName)), 0, ds.Tables(0).Select(strFilter & " And AY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' ", "AY DESC,MonthNo DESC")(0)(strName))
                                    If intCurrMonth > 0 And dsAllowance.Tables(0).Select("SalaryDetails='" & strName & "' And FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(0)("FBPCarryForward") = True Then
                                        ' As in the month view, one amount counts for months 0 to
                                        ' intCurrMonth, giving (intCurrMonth+1) times the amount
                                        ' before claims are taken off.
                                        sngValue = sngValue + ((intCurrMonth - 0) * sngValue)
                                        Dim dtClaims As DataTable = ds.Tables(0).DefaultView.ToTable(True, "EmployeeID", "MonthID", strName + " FBP")
                                        Dim dblValue As Double = IIf(IsDBNull(dtClaims.Compute("Sum([" + strName + " FBP])", strFilter & " And MonthID<" & intCurrMonth.ToString)), 0, dtClaims.Compute("Sum([" + strName + " FBP])", strFilter & " And MonthID<" & intCurrMonth.ToString))
                                        sngValue = IIf((sngValue - dblValue) <= 0, 0, (sngValue - dblValue))
                                    End If
                                End If
                                sprReport_Sheet1.Cells(intRow, intCol).Value = sngValue
                                sprReport_Sheet1.Cells(intRow, intCol).CellType = oNumCellType
                                ' The month text in column 4 came from these same rows, so a
                                ' matching salary row exists. Its claim for this allowance is
                                ' shown, with null read as 0.
                                sprReport_Sheet1.Cells(intRow, intCol + 1).Value = IIf(IsDBNull(ds.Tables(0).Select(strFilter & " And SalMonth='" & sprReport_Sheet1.Cells(intRow, 4).Text & "'")(0)(strName & " FBP")), 0, ds.Tables(0).Select(strFilter & " And SalMonth='" & sprReport_Sheet1.Cells(intRow, 4).Text & "'")(0)(strName & " FBP"))
                                sprReport_Sheet1.Cells(intRow, intCol + 1).CellType = oNumCellType
                            Next
                            intRow = intRow + 1
                        Next
                        ' A subtotal is written only when the employee produced at least one month
                        ' line.
                        If intIndx <> intRow Then
                            If intRow >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                            ' Repeating the four identifying values keeps the merged blocks
                            ' running through the subtotal line.
                            sprReport_Sheet1.Cells(intRow, 0).Text = sprReport_Sheet1.Cells(intRow - 1, 0).Text
                            sprReport_Sheet1.Cells(intRow, 1).Text = sprReport_Sheet1.Cells(intRow - 1, 1).Text
                            sprReport_Sheet1.Cells(intRow, 2).Text = sprReport_Sheet1.Cells(intRow - 1, 2).Text
                            sprReport_Sheet1.Cells(intRow, 3).Text = sprReport_Sheet1.Cells(intRow - 1, 3).Text
                            sprReport_Sheet1.Cells(intRow, 4).Text = "Total"
                            ' Only a top line is drawn, from the Month column to the last column,
                            ' to separate the subtotal from the month lines above.
                            sprReport_Sheet1.Cells(intRow, 4, intRow, sprReport_Sheet1.ColumnCount - 1).Border = New LineBorder(Color.Black, 1, False, True, False, False)
                            sprReport_Sheet1.Cells(intRow, 4, intRow, sprReport_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            For intCol = 5 To sprReport_Sheet1.ColumnCount - 1
                                sprReport_Sheet1.Cells(intRow, intCol).CellType = oNumCellType
                                ' Sums the Val of each cell text in this employee's lines, from
                                ' intIndx up to the line above. The total row therefore adds up
                                ' the Available values of every month as well as the Claimed
                                ' values.
                                For intTmp = intIndx To intRow - 1
                                    sprReport_Sheet1.Cells(intRow, intCol).Text = Val(sprReport_Sheet1.Cells(intRow, intCol).Text) + Val(sprReport_Sheet1.Cells(intTmp, intCol).Text)
                                Next
                            Next
                            intRow = intRow + 1
                        End If
                    Next
                End If
                ' Applies the saved column settings with the same key rules as the month view.
                ' Here the keys also include Branch, Emp.Name and Month.
                If dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + "").Length > 0 Then
                    For intDtl = 0 To sprReport_Sheet1.ColumnCount - 1
                        Dim strCol As String
                        If sprReport_Sheet1.ColumnHeader.Cells(1, intDtl).Text = "" Then
                            strCol = sprReport_Sheet1.ColumnHeader.Cells(0, intDtl).Text
                        Else
                            If sprReport_Sheet1.ColumnHeader.Cells(0, intDtl).Text <> "" Then
                                strCol = sprReport_Sheet1.ColumnHeader.Cells(0, intDtl).Text + " - " + sprReport_Sheet1.ColumnHeader.Cells(1, intDtl).Text
                            Else
                                strCol = sprReport_Sheet1.ColumnHeader.Cells(0, intDtl - 1).Text + "-" + sprReport_Sheet1.ColumnHeader.Cells(1, intDtl).Text
                            End If
                        End If
                        If dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + " And ColumnName='" + strCol + "'").Length > 0 Then
                            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + " And ColumnName='" + strCol + "'")(0)("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + " And ColumnName='" + strCol + "'")(0)("ColumnVisibleValue")) = True Then
                                sprReport_Sheet1.Columns(intDtl).Visible = True
                                sprReport_Sheet1.Columns(intDtl).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + " And ColumnName='" + strCol + "'")(0)("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" + ParentTag + " And ReportID=" + ChildTag + " And ColumnName='" + strCol + "'")(0)("ColumnWidth"))
                            Else
                                sprReport_Sheet1.Columns(intDtl).Visible = False
                            End If
                        End If
                    Next
                Else
                    sprReport_Sheet1.Columns(0, sprReport_Sheet1.ColumnCount - 1).Width = sprReport_Sheet1.Columns(0, sprReport_Sheet1.ColumnCount - 1).GetPreferredWidth()
                End If
        End Select
        ' Restores the normal cursor on every path, including the early Exit Select and a tag that
        ' matches no case.
        Cursor = Cursors.Default
    End Sub

#End Region


End Class
