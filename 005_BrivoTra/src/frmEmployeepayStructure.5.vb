Imports System.Data.SqlClient
Imports BrivoTra.frmOrganisationIndex

Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

#Region "PayStructure"

    ''' <summary>
    ''' Fills the pay-structure grid for the chosen financial year. If the month list is past its
    ''' first entry, it shows one month; if it is on the first entry, it shows every stored month of
    ''' the year. It builds a filtered SQL query from the search controls and writes one grid row
    ''' per kept record. It then flags totals that disagree, decides per row whether gross salary
    ''' may be edited, and records each employee's PF and ESIC settings in dtPFESICDetails. Nothing
    ''' runs while the employee list has no selection; its entry 0 means all employees.
    ''' </summary>
    Private Sub LoadPayStructureNew()
        'Modify on 26 Nov 2013 for Pay Stucture Setting by Load Option
        If Me.cboEmpList.SelectedIndex <> -1 Then
            ' A runtime error jumps to ErrHand, which reports it, hides the progress panel and
            ' re-enables the grid before leaving. Causes include a pay column label with no
            ' matching database column or a join date that will not convert.
            On Error GoTo ErrHand
            Dim intMonth As Integer
            Dim i As Integer
            Dim PayColumn As String
            Dim rowPayScale As DataRow
            Dim dtPayScale As DataTable
            Dim dsPayScale As DataSet
            Dim daPayScale As New SqlDataAdapter
            Dim strJoinDate As String
            Dim strLeavingDate As String
            Dim d As Integer
            Dim e As Integer
            Dim j As Integer
            Dim strDate As String
            Dim strFormulaDate As String
            Dim dr As DataRow
            Dim sum As Double
            Dim Fbptotal As Double
            Dim PayScaleRange
            Dim strArrFlag() As String
            Dim c As Integer
            Dim y As Integer
            Dim k As Integer
            Dim g As Integer
            Dim percent As Double
            Dim Flag As Boolean
            Dim strArr() As String
            Dim h As Integer
            Dim m As Integer
            Dim n As Integer
            Dim u As Date
            Dim str As SqlClient.SqlDataReader
            Dim ds_PayStructureAdd As New DataSet
            Dim intLoadFlag As Integer
            ' Shrinking to zero first drops the rows of any earlier load. Fifty blank rows are
            ' then recreated until the real row count is known.
            Me.sprPaymentStructure_Sheet1.RowCount = 0
            Me.sprPaymentStructure_Sheet1.RowCount = 50
            ' Columns 1 to 3 show the employee code, name and month. They are tinted and locked so
            ' the user cannot edit them in the grid.
            Me.sprPaymentStructure_Sheet1.Columns(1).BackColor = Color.AliceBlue
            Me.sprPaymentStructure_Sheet1.Columns(2).BackColor = Color.AliceBlue
            Me.sprPaymentStructure_Sheet1.Columns(3).BackColor = Color.AliceBlue
            Me.sprPaymentStructure_Sheet1.Columns(1).Locked = True
            Me.sprPaymentStructure_Sheet1.Columns(2).Locked = True
            Me.sprPaymentStructure_Sheet1.Columns(3).Locked = True
            ' The six-column schema is added only when the table has no columns yet. Later calls
            ' keep the schema and only empty the rows.
            If dtPFESICDetails.Columns.Count = 0 Then
                dtPFESICDetails.Columns.AddRange(New DataColumn() {New DataColumn("EmpID", Type.GetType("System.Int32")), New DataColumn("PFApplicable", Type.GetType("System.Int32")), New DataColumn("PFDate", Type.GetType("System.String")), New DataColumn("PFAmount", Type.GetType("System.Int64")), New DataColumn("ESICApplicable", Type.GetType("System.Int32")), New DataColumn("ESICDate", Type.GetType("System.String"))})
            End If
            ' Emptied on every load, so after this call it holds one entry per employee id written
            ' to the grid by this call.
            dtPFESICDetails.Rows.Clear()

            ' Index 0 of the month list selects the whole-year view. Any higher index selects a
            ' single month.
            intMonth = Me.cboMonth.SelectedIndex
            If intMonth > 0 Then
                ' Every row in the single-month view carries the selected month, so the month
                ' column is hidden.
                Me.sprPaymentStructure_Sheet1.Columns(3).Visible = False
                ' Reads this deductor's salary detail for the year from months before the chosen
                ' one. The third branch of the row loop uses it to tell whether an employee with
                ' no row for this month already has an earlier record. The cutoff is the selected
                ' index minus one: with index 3 selected, only rows with MonthNo below 2 are read.
                ' The year parameter is the first four characters of the financial-year text.
                StrSql = "Select * From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And AY=@AY And MonthNo <" & (cboMonth.SelectedIndex - 1).ToString & " Order By EmployeeID,MonthNo"
                CheckDatabaseConnection()
                Dim daPayStructure As New SqlDataAdapter(StrSql, cnTpForms)
                daPayStructure.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4))
                ' The filled table is ds_PayStructureAdd.Tables(0), which the third loop branch
                ' searches by EmployeeID.
                daPayStructure.Fill(ds_PayStructureAdd, "PayStructure")
                ' Lists the deductor's employees with their salary detail for the selected month
                ' attached by a left join. Employees with no row for the month still appear, with
                ' every B column null. An employee is kept if they have a row for this month, or
                ' if they have no salary detail in any earlier assessment year. The conditions
                ' appended below narrow this further.
                StrSql = "Select A.FirstName,A.MiddleName,A.LastName,A.EmployeeID as MasterID,A.LeavingDate,A.JoinDate,A.Branch,A.EmpID,A.SrNo,A.Class,A.PhysicallyHandicapped,A.[Group],A.Designation, A.NamePrefix, B.* From [EmployeeInfo] A Left Outer Join (Select C.* From [Deductor Salray Detail] C  " & _
                         "Where C.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "And C.DeductorId= " & intDeductorId.ToString & " And C.AY=@AY And C.MonthName=@MonthName) B On A.EmployeeID=B.EmployeeId Where A.DeductorID=" & intDeductorId.ToString & " " & _
                         " And ((A.EmployeeID IN (Select EmployeeID From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId= " & intDeductorId.ToString & " And AY=@AY And MonthName=@MonthName)) Or " & _
                         " ( A.EmployeeID Not IN (Select EmployeeID From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId= " & intDeductorId.ToString & " And AY < @AY  )) )"

                'Modify on 04 Sep 2010 For Branch Search In Pay-Structure
                If Me.cboSearchBranch.SelectedIndex = -1 OrElse Me.cboSearchBranch.SelectedIndex = 0 Then
                    ' With no branch chosen, users other than ADMIN see only branches granted to
                    ' them in UserBranchPermission. ADMIN, or an office type at index 2, sees
                    ' every branch.
                    If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                        StrSql &= " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    Else
                        StrSql &= ""
                    End If
                Else
                    ' An explicit branch choice is compared in upper case; the @Branch parameter
                    ' is upper-cased to match.
                    StrSql &= " And Upper(A.Branch)=@Branch"
                End If
                '05 Nov 2010 For Working Search in Pay-Structure
                If Me.cboWorkingAt.SelectedIndex = -1 OrElse Me.cboWorkingAt.SelectedIndex = 0 Then
                    ' For this filter and the similar ones that follow, no selection or index 0
                    ' adds no condition.
                    StrSql &= ""
                Else
                    ' The working-at, department and class filters each compare the upper-cased
                    ' column with an upper-cased parameter. Note that the class choice is compared
                    ' against the Group column.
                    StrSql &= " And Upper(A.WorkingAT)=@WorkingAt"
                End If
                '05 Nov 2010 For Department Search in Pay-Structure
                If Me.cboDepartment.SelectedIndex = -1 OrElse Me.cboDepartment.SelectedIndex = 0 Then
                    StrSql &= ""
                Else
                    StrSql &= " And Upper(A.Department)=@Department"
                End If
                '05 Nov 2010 For Class Search in Pay-Structure
                If Me.cboClass.SelectedIndex = -1 OrElse Me.cboClass.SelectedIndex = 0 Then
                    StrSql &= ""
                Else
                    StrSql &= " And Upper(A.[Group])=@Group"
                End If
                '05 Nov 2010 For Status Search in Pay-Structure
                Select Case Me.cboStatus.SelectedIndex
                    ' Status entries 1 to 3 filter on employment type and entries 4 and 5 on sex.
                    ' The literal strings are compared after upper-casing, so they must match the
                    ' stored values exactly as written here.
                    Case -1, 0
                        StrSql &= ""
                    Case 1
                        StrSql &= " And Upper(A.EmployementType)='ON CONTRCT'"
                    Case 2
                        StrSql &= " And Upper(A.EmployementType)='ON DAILYWAGES'"
                    Case 3
                        StrSql &= " And Upper(A.EmployementType)='ON PAYROLL'"
                    Case 4
                        StrSql &= " And Upper(A.Sex)='FEMALE'"
                    Case 5
                        StrSql &= " And Upper(A.Sex)='MALE'"
                End Select
                'Modify on 10 Dec 2010 For The Retired And Serving Employee 
                Select Case frmOrganisationIndex.varRUSDA
                    ' Show_R keeps rows where ERUA is 1 or missing, and Show_U keeps rows where
                    ' ERUA is 0. Any other setting adds no condition.
                    Case RUSDA.Show_R
                        StrSql &= " And (A.ERUA=1 Or A.ERUA Is Null)"
                    Case RUSDA.Show_U
                        StrSql &= " And A.ERUA=0"
                End Select
                '05 Nov 2010 For Employee Search in Pay-Structure
                If Me.cboEmpList.SelectedIndex = -1 OrElse Me.cboEmpList.SelectedIndex = 0 Then
                    StrSql &= ""
                Else
                    ' The employee id is the second field of the selected list item, concatenated
                    ' into the SQL as a bare number.
                    StrSql &= " And A.EmployeeID=" & Me.cboEmpList.Items(cboEmpList.SelectedIndex)(1).ToString & ""
                End If
                '05 Nov 2010 For PayScaleRange Search in Pay-Structure
                If Me.cboPayScalSort.SelectedIndex = -1 OrElse Me.cboPayScalSort.SelectedIndex = 0 Then
                    StrSql &= ""
                Else
                    ' Pay-scale filtering looks at the chosen month's salary detail. @PayScale is
                    ' the selected text plus "%", so this is a prefix match.
                    StrSql &= " And A.EmployeeID In (Select EmployeeID From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "  And DeductorId=" & intDeductorId.ToString & " And AY=@AY And MonthName=@MonthName  And PayScaleRange Like @PayScale)"
                End If
                '11 April 2012 For Show PF Employees In Paystructure
                If chkShowPFEMployees.Checked = True Then
                    ' Keeps only employees with at least one PF-applicable row for this deductor.
                    StrSql &= " And A.EmployeeID In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And PFApplicable =1 )"
                End If
                '14 April 2012 For Show ESIC in Paystructure
                StrSql = "Select S.EmployeeID As ESICEmpID,S.ESICEffectiveDate ,S.ESICApplicable,Q.* From [Employee ESIC Details] S RIGHT JOIN (Select Distinct P.EmployeeID AS PFEmpID,P.PFApplicable,P.PFApplicableDate,P.PFAmountConsidered,E.* From [Employee PFVPF Details] P RIGHT JOIN (" & StrSql & " ) E On P.EmployeeID=E.MasterID ) Q" & " " & _
                         "On S.EmployeeID=Q.MasterID where (S.DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' Or S.DeductorAssesseeNo IS NULL)"
                ' The statement above wraps the employee query twice. First, PF details are
                ' right-joined so every employee row survives, with null PF columns when there is
                ' no PF record. ESIC details are then right-joined the same way. The Where keeps
                ' ESIC rows for this deductor or rows with no ESIC match. Because that Where
                ' already exists, the employee-code condition is appended with And.
                If Not txtEmpCode.Text = "" Then
                    StrSql &= " And Q.EmpID=@EmpCode"
                End If
                '10 July 2012 For SortType in PayStructure
                If blnAlwaysSortEmployeeByCode Then
                    ' Rows are sorted by employee code when blnAlwaysSortEmployeeByCode is set.
                    ' Otherwise they are sorted by SrNo when blnSortEmployeeBySrNo is set, and by
                    ' name parts if neither is set.
                    StrSql = StrSql & " Order By Q.EmpID"
                Else
                    If blnSortEmployeeBySrNo Then
                        StrSql = StrSql & " Order By Q.SrNo"
                    Else
                        StrSql = StrSql & " Order By Q.FirstName,Q.MiddleName,Q.LastName"
                    End If
                End If


                Dim da As New SqlClient.SqlDataAdapter
                Dim ds As New DataSet
                Dim rowCurrentRow As DataRow
                Dim dtCurrentTable As New DataTable
                Dim cboCombo As ComboBox

                CheckDatabaseConnection()
                da = New SqlDataAdapter(StrSql, cnTpForms)
                ' Every parameter is supplied whichever filters were appended, so any placeholder
                ' the SQL contains has a value.
                da.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4))
                da.SelectCommand.Parameters.AddWithValue("@MonthName", Me.cboMonth.Text)
                da.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
                da.SelectCommand.Parameters.AddWithValue("@Branch", UCase(Me.cboSearchBranch.Text))
                da.SelectCommand.Parameters.AddWithValue("@WorkingAt", UCase(Me.cboWorkingAt.Text))
                da.SelectCommand.Parameters.AddWithValue("@Department", UCase(Me.cboDepartment.Text))
                da.SelectCommand.Parameters.AddWithValue("@Group", UCase(Me.cboClass.Text))
                ' The trailing "%" turns the selected pay-scale text into a prefix pattern. Unlike
                ' the whole-year query, the text is not upper-cased here.
                da.SelectCommand.Parameters.AddWithValue("@PayScale", Me.cboPayScalSort.Text & "%")
                da.SelectCommand.Parameters.AddWithValue("@EmpCode", txtEmpCode.Text)
                da.Fill(ds, "Payscale")

                ' Each fetched row combines one employee with this month's detail, PF and ESIC
                ' columns, in the chosen sort order.
                dtCurrentTable = ds.Tables("Payscale")
                ProgressBarl.Minimum = 0
                ' The progress bar's range equals the number of fetched rows.
                ProgressBarl.Maximum = dtCurrentTable.Rows.Count
                ProgressBarl.Value = 0
                grpProgBarload.Visible = True
                ' The grid is disabled during the loop because DoEvents lets the form handle input
                ' while rows are written.
                Me.sprPaymentStructure.Enabled = False
                ' The grid gets ten spare rows beyond the fetched count. Skipped records leave
                ' further blank rows at the bottom.
                Me.sprPaymentStructure_Sheet1.RowCount = dtCurrentTable.Rows.Count + 10

                ' d is the grid row index and starts at -1. It is advanced only when a record is
                ' actually written, so skipped records leave no gaps. j walks the fetched rows.
                d = -1
                For j = 0 To dtCurrentTable.Rows.Count - 1
                    ' Lets the progress bar and percentage label repaint between rows.
                    Application.DoEvents()
                    ProgressBarl.PerformStep()
                    ' Shows the share of rows processed. For example, the fifth of 20 rows (j = 4)
                    ' gives (5 / 20) * 100 = 25%.
                    lblPercent.Text = Math.Round(((j + 1) / dtCurrentTable.Rows.Count) * 100).ToString & "%"
                    rowCurrentRow = dtCurrentTable.Rows(j)
                    ' Restarts for each record. Only pay columns whose Tag is True add to it.
                    Fbptotal = 0
                    '15 Feb 2011 For Increments manually Gave in Add-Salary Details Form
                    If IsDBNull(rowCurrentRow("MonthName")) = False Then
                        ' A non-null MonthName means the left join found this month's detail, so
                        ' the stored structure is shown. Flag becomes False when the employee left
                        ' before the month started.
                        Flag = True
                        strJoinDate = rowCurrentRow("Joindate").ToString
                        strLeavingDate = rowCurrentRow("LeavingDate").ToString
                        ' The leaving-date test applies only when the text parses as a date, so an
                        ' empty leaving date keeps Flag True.
                        If IsDate(strLeavingDate) = True AndAlso DateValue(strLeavingDate) < DateValue(strMonthStartDate) Then Flag = False
                        ' The record is written only if the employee joined on or before the
                        ' month's last day and has not left. An empty join date makes
                        ' Convert.ToDateTime throw, which ends the whole load through ErrHand.
                        If DateValue(Convert.ToDateTime(strJoinDate)) <= DateValue(strMonthEndDate) And Flag = True Then
                            d = d + 1
                            ' Each written row starts with an empty-string Tag on the modified-by
                            ' cell.
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn).Tag = ""
                            ' Column 0 holds the employee's MasterID. It is the key for
                            ' dtPFESICDetails and the value read back when each row is processed.
                            Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text = rowCurrentRow("MasterID").ToString
                            Me.sprPaymentStructure_Sheet1.Cells(d, 1).Text = rowCurrentRow("EmpID").ToString
                            ' The code cell's Tag carries the physically-handicapped flag, False
                            ' when null.
                            Me.sprPaymentStructure_Sheet1.Cells(d, 1).Tag = IIf(IsDBNull(rowCurrentRow("PhysicallyHandicapped")) = True, False, rowCurrentRow("PhysicallyHandicapped"))
                            ' Name parts are joined with single spaces and only the ends are
                            ' trimmed. An empty middle name therefore leaves two spaces between
                            ' first and last name.
                            strName = rowCurrentRow("FirstName").ToString
                            strName = strName & Space(1) & rowCurrentRow("MiddleName").ToString
                            strName = strName & Space(1) & rowCurrentRow("LastName").ToString
                            Me.sprPaymentStructure_Sheet1.Cells(d, 2).Text = Trim(strName)
                            ' The name cell's Tag keeps the name prefix. Only this branch sets it.
                            Me.sprPaymentStructure_Sheet1.Cells(d, 2).Tag = rowCurrentRow("NamePrefix").ToString
                            Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text = Me.cboMonth.Text
                            '27 July 2011 For Create Grade Employee Class and group Designation Basically to Distinguish         
                            Select Case FormulaDefinitionParameter
                                ' The cell at intBranchColumn shows branch, class, group or
                                ' designation for FormulaDefinitionParameter 0 to 3. Any other
                                ' value leaves it empty. The branchwise formula test further down
                                ' matches this same text against the Branch of each pay formula.
                                Case 0
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Branch").ToString
                                Case 1
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Class").ToString
                                Case 2
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Group").ToString
                                Case 3
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Designation").ToString
                            End Select
                            'End of code 27 July 2011 For Create Grade Employee Class and group Designation Basically to Distinguish
                            strArrFlag = Split(rowCurrentRow("FormulaChangedFlag").ToString, "$")
                            ' FormulaChangedFlag holds pay column names separated by "$". It is
                            ' sorted so Array.BinarySearch below, which needs sorted input, can
                            ' find names. For example, "HRA$Basic" sorts to Basic, HRA, so the
                            ' columns labelled Basic and HRA are marked.
                            Array.Sort(strArrFlag)
                            ' Column 4 shows the pay grade and column 5 the revision date.
                            Me.sprPaymentStructure_Sheet1.Cells(d, 4).Text = rowCurrentRow("PayGrade").ToString
                            Me.sprPaymentStructure_Sheet1.Cells(d, 5).Text = rowCurrentRow("RevisionWEFDate").ToString
                            ' The revision date stays in the row but its column is hidden in this
                            ' view.
                            Me.sprPaymentStructure_Sheet1.Columns(5).Visible = False
                            ' sum collects the displayed pay components so they can be checked
                            ' against the stored gross salary.
                            sum = 0
                            ' The salary column is reset to 0 only when a salary column exists.
                            ' Pay components run from column 6 up to the column before
                            ' intSalaryColumn.
                            If intSalaryColumn > 0 Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text = 0
                                ' Each column's Label is used as the field name in the fetched
                                ' row. Every label in this range must exist as a salary-detail
                                ' column, or the lookup throws and the load ends.
                                For e = 6 To intSalaryColumn - 1
                                    PayColumn = Me.sprPaymentStructure_Sheet1.Columns(e).Label
                                    ' A null component is shown as 0.
                                    Me.sprPaymentStructure_Sheet1.Cells(d, e).Text = IIf(IsDBNull(rowCurrentRow(PayColumn)), 0, rowCurrentRow(PayColumn))
                                    ' Columns whose DataField is "Exclude" are displayed but not
                                    ' added to sum. Only this branch applies that check.
                                    If sprPaymentStructure_Sheet1.Columns(e).DataField <> "Exclude" Then
                                        sum = sum + Val(Me.sprPaymentStructure_Sheet1.Cells(d, e).Text)
                                    End If
                                    'Checking the PayColumn whether it is present in FormulaChangedFlag 
                                    If Array.BinarySearch(strArrFlag, PayColumn) >= 0 Then
                                        ' A column named in the sorted flag list gets Tag 1 and
                                        ' red text.
                                        Me.sprPaymentStructure_Sheet1.Cells(d, e).Tag = 1
                                        Me.sprPaymentStructure_Sheet1.Cells(d, e).ForeColor = Color.Red
                                    End If
                                    ' Columns whose Tag is True add to Fbptotal.
                                    If Me.sprPaymentStructure_Sheet1.Columns(e).Tag = True Then
                                        Fbptotal = Fbptotal + Val(Me.sprPaymentStructure_Sheet1.Cells(d, e).Text)
                                    End If
                                Next
                            End If

                            ' A gross salary that is empty or 0 is replaced by the component sum.
                            ' Otherwise the stored gross is shown, and the cell turns pink if it
                            ' differs from the sum. For example, components of 10000 and 4000
                            ' against a stored 15000 give a pink cell.
                            If Val(rowCurrentRow("GrossSalary").ToString) = 0 Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text = sum
                            Else
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text = rowCurrentRow("GrossSalary").ToString
                                If Not sum = Val(Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text) Then
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).BackColor = Color.Pink
                                End If
                            End If

                            ' When blnFBPAllPresent is set and an FBP column exists, the value
                            ' shown there is compared with Fbptotal. A difference paints the cell
                            ' pink.
                            If blnFBPAllPresent = True And intFBPColumn > 0 Then
                                If Not Val(Me.sprPaymentStructure_Sheet1.Cells(d, intFBPColumn).Text) = Fbptotal Then
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intFBPColumn).BackColor = Color.Pink
                                End If
                            End If

                            ' Deductions are the columns after intPTColumn up to the one before
                            ' intDeductionColumn. Their running total goes into
                            ' intDeductionColumn, so deductions of 200 and 50 leave 250 there.
                            If intDeductionColumn > 0 Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intDeductionColumn).Text = 0
                                For e = intPTColumn + 1 To intDeductionColumn - 1
                                    PayColumn = Me.sprPaymentStructure_Sheet1.Columns(e).Label
                                    Me.sprPaymentStructure_Sheet1.Cells(d, e).Text = IIf(IsDBNull(rowCurrentRow(PayColumn)), 0, rowCurrentRow(PayColumn))
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intDeductionColumn).Text = Val(Me.sprPaymentStructure_Sheet1.Cells(d, intDeductionColumn).Text) + Val(Me.sprPaymentStructure_Sheet1.Cells(d, e).Text)
                                Next
                            End If
                            ' The increment slab is shown as stored.
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryIncrementColumn).Text = rowCurrentRow("IncrementSlab").ToString
                            ' The surcharge box is ticked only when the stored value is 1. Null or
                            ' any other value leaves it unticked.
                            If IsDBNull(rowCurrentRow("SurchargeApplicable")) = True Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSurchargeApplicableColumn).Value = False
                            Else
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSurchargeApplicableColumn).Value = IIf(rowCurrentRow("SurchargeApplicable") = 1, True, False)
                            End If
                            '11 Sep 2010 For PayScaleRange Colour          
                            If Not rowCurrentRow("PayScaleRange").ToString = "" Then
                                ' The whole PayScaleRange string is kept in the row header's Tag.
                                ' The text before the first ":" is looked up as a PayScaleName in
                                ' PayScale.
                                Me.sprPaymentStructure_Sheet1.RowHeader.Cells(d, 1).Tag = rowCurrentRow("PayScaleRange").ToString
                                PayScaleRange = Split(Me.sprPaymentStructure_Sheet1.RowHeader.Cells(d, 1).Tag, ":")
                                If PayScaleRange.length >= 1 Then
                                    If PayScale.Tables(0).Select("PayScaleName='" & PayScaleRange(0) & "'").Length > 0 Then
                                        ' When a scale with that name exists, its ScaleColor
                                        ' number is converted to a colour for the row header cell.
                                        ' An unknown name leaves the header uncoloured.
                                        Me.sprPaymentStructure_Sheet1.RowHeader.Cells(d, 1).BackColor = Color.FromArgb(Convert.ToInt64((PayScale.Tables(0).Select("PayScaleName='" & PayScaleRange(0) & "'")(0)("ScaleColor"))))
                                    End If
                                End If
                            End If
                            ' HRA applicability defaults to False when null.
                            Me.sprPaymentStructure_Sheet1.Cells(d, intHRAApplicable).Value = IIf(IsDBNull(rowCurrentRow("HRAApplicable")) = True, False, rowCurrentRow("HRAApplicable"))
                            ' The three audit columns are modified-by, modified-on and remark.
                            ' They are filled for every row, but the end of the method shows them
                            ' only to admin-level users.
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn).Value = rowCurrentRow("LastModifiedBy").ToString
                            ' The modification time is written only when it parses as a date, as
                            ' day/month/year with a 24-hour time.
                            If IsDate(rowCurrentRow("LastModifiedOn").ToString) Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn + 1).Value = CDate(rowCurrentRow("LastModifiedOn").ToString).ToString("dd/MM/yyyy HH:mm:ss")
                            End If
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn + 2).Value = rowCurrentRow("Remark").ToString
                            ' The rented-house tick and rent amount are written only when
                            ' RentedHouse is True. A null value counts as False.
                            If IIf(IsDBNull(rowCurrentRow("RentedHouse")) = True, False, rowCurrentRow("RentedHouse")) = True Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intRentedHouseColumn).Value = True
                                ' The rent goes through Val, so an empty value shows as 0.
                                Me.sprPaymentStructure_Sheet1.Cells(d, intRentPaidColumn).Text = Val(rowCurrentRow("RentPaidPerMonth").ToString)
                            End If
                            ' Gross salary starts locked. It is unlocked below only when a pay
                            ' formula based on gross salary is in force for the row's month.
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = True
                            ' strDate becomes the last day of the row's month. In this branch the
                            ' month cell was just set to the selected month, so the prepared
                            ' month-end date is always used here.
                            If UCase(Me.cboMonth.Text) = UCase(Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text) Then
                                strDate = strMonthEndDate
                            Else
                                ' A date is built from the month abbreviation only so that Month()
                                ' can read its number. The year in that text is not used.
                                strDate = "01/" & UCase(Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text) & "/1999"
                                ' The first month-list entry marks where the financial year
                                ' starts. In a MAR-first list, months 3 to 12 take the year from
                                ' the first four characters of the financial-year text, and
                                ' January and February from the last four. Any other list starts
                                ' the year in April.
                                Select Case UCase(cboMonth.Items(0))
                                    Case "MAR"
                                        ' Example for an April-start list: JAN gives month 1,
                                        ' which is below 4. The year comes from the last four
                                        ' characters, and DaysInMonth yields 31, so strDate
                                        ' becomes "31/1/" followed by that year.
                                        If Month(DateValue(strDate)) >= 3 And Month(DateValue(strDate)) <= 12 Then
                                            strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                                        Else
                                            strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                                        End If
                                    Case Else
                                        If Month(DateValue(strDate)) >= 4 And Month(DateValue(strDate)) <= 12 Then
                                            strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                                        Else
                                            strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                                        End If
                                End Select
                            End If
                            ' For a StandAlone office, any formula with PercentContributionOn
                            ' 'Gross Salary' dated on or before strDate unlocks the cell.
                            If frmOrganisationIndex.cboOfficeType.Text = "StandAlone" Then
                                ' The date is placed into the filter as text, so it must read back
                                ' as a date the DataTable filter can compare with FormulaDate.
                                If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And FormulaDate<='" & DateValue(strDate) & "'").Length > 0 Then
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                                End If
                            Else
                                ' Other office types check whether FeaturesCollection holds the
                                ' feature whose stored id equals EncryptString("2"). If so,
                                ' formulas are matched per branch. If not, the same date test as
                                ' StandAlone applies; the DESC sort does not change the count.
                                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                                    'Party How Pays Branchwise
                                    If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And Branch='" & Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text & "' And FormulaDate <='" & DateValue(strDate) & "'").Length > 0 Then
                                        ' Only a formula for this row's intBranchColumn text
                                        ' unlocks gross salary in the branchwise case.
                                        Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                                    End If
                                Else
                                    If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And FormulaDate<='" & DateValue(strDate) & "'", "FormulaDate DESC").Length > 0 Then
                                        Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                                    End If
                                End If
                            End If
                            '16 June 2012 for PF
                            If dtPFESICDetails.Select("EmpID=" & Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text.ToString & "").Length = 0 Then
                                ' Reached only when this employee id is not yet in
                                ' dtPFESICDetails. The first written row for an id supplies its PF
                                ' and ESIC settings.
                                dr = Me.dtPFESICDetails.NewRow
                                dr("EmpID") = Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text
                                ' Numeric PF and ESIC fields go through Val, so null or empty
                                ' values become 0. Dates are kept as text, which is empty when
                                ' missing.
                                dr("PFApplicable") = Val(rowCurrentRow("PFApplicable").ToString)
                                dr("PFDate") = rowCurrentRow("PFApplicableDate").ToString
                                dr("PFAmount") = Val(rowCurrentRow("PFAmountConsidered").ToString)
                                dr("ESICApplicable") = Val(rowCurrentRow("ESICApplicable").ToString)
                                dr("ESICDate") = rowCurrentRow("ESICEffectiveDate").ToString
                                ' The table ends up with one row per distinct employee id written
                                ' to the grid.
                                dtPFESICDetails.Rows.Add(dr)
                            End If
                        End If
                    ElseIf InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag = 1 ").Length > 0 Then

                        ' Reached when there is no detail for this month but
                        ' InrementToGiveManually holds an entry for this MasterID with
                        ' IncrementFlag 1. The grid row is filled from that entry, and the
                        ' active-in-month test is the same as in the first branch.
                        Flag = True
                        strJoinDate = rowCurrentRow("Joindate").ToString
                        strLeavingDate = rowCurrentRow("LeavingDate").ToString
                        If IsDate(strLeavingDate) = True AndAlso DateValue(strLeavingDate) < DateValue(strMonthStartDate) Then Flag = False
                        ' A record that fails the join or leaving test is skipped and d does not
                        ' advance.
                        If DateValue(Convert.ToDateTime(strJoinDate)) <= DateValue(strMonthEndDate) And Flag = True Then
                            d = d + 1
                            ' The identity, name and branch cells are filled from the fetched row
                            ' exactly as in the first branch.
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn).Tag = ""
                            Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text = rowCurrentRow("MasterID").ToString
                            Me.sprPaymentStructure_Sheet1.Cells(d, 1).Text = rowCurrentRow("EmpID").ToString
                            Me.sprPaymentStructure_Sheet1.Cells(d, 1).Tag = IIf(IsDBNull(rowCurrentRow("PhysicallyHandicapped")) = True, False, rowCurrentRow("PhysicallyHandicapped"))
                            strName = rowCurrentRow("FirstName").ToString
                            strName = strName & Space(1) & rowCurrentRow("MiddleName").ToString
                            strName = strName & Space(1) & rowCurrentRow("LastName").ToString
                            Me.sprPaymentStructure_Sheet1.Cells(d, 2).Text = Trim(strName)
                            ' The same FormulaDefinitionParameter choice decides the text at
                            ' intBranchColumn.
                            Select Case FormulaDefinitionParameter
                                Case 0
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Branch").ToString
                                Case 1
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Class").ToString
                                Case 2
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Group").ToString
                                Case 3
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Designation").ToString
                            End Select
                            Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text = Me.cboMonth.Text
                            ' The flag list comes from the increment entry; a null value becomes
                            ' the single entry "0". Each field in this branch repeats the same
                            ' Select on InrementToGiveManually and uses its first match.
                            strArrFlag = Split(IIf(IsDBNull(InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("FormulaChangedFlag")) = True, 0, InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("FormulaChangedFlag")), "$")
                            Array.Sort(strArrFlag)
                            ' The pay grade comes from the increment entry, empty when null. This
                            ' branch sets neither column 5 nor the name prefix Tag.
                            Me.sprPaymentStructure_Sheet1.Cells(d, 4).Text = IIf(IsDBNull(InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("PayGrade")) = True, "", InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("PayGrade"))

                            sum = 0
                            If intSalaryColumn > 0 Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text = 0
                                ' Component values come from the increment entry, using the same
                                ' column labels as field names.
                                For e = 6 To intSalaryColumn - 1
                                    PayColumn = Me.sprPaymentStructure_Sheet1.Columns(e).Label
                                    Me.sprPaymentStructure_Sheet1.Cells(d, e).Text = IIf(IsDBNull(InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)(PayColumn)) = True, 0, InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)(PayColumn))
                                    ' Every component column in range is added to sum here, with
                                    ' no "Exclude" check.
                                    sum = sum + Val(Me.sprPaymentStructure_Sheet1.Cells(d, e).Text)
                                    'Checking the PayColumn whether it is present in FormulaChangedFlag 
                                    If Array.BinarySearch(strArrFlag, PayColumn) >= 0 Then
                                        Me.sprPaymentStructure_Sheet1.Cells(d, e).Tag = 1
                                        Me.sprPaymentStructure_Sheet1.Cells(d, e).ForeColor = Color.Red
                                    End If
                                    If Me.sprPaymentStructure_Sheet1.Columns(e).Tag = True Then
                                        Fbptotal = Fbptotal + Val(Me.sprPaymentStructure_Sheet1.Cells(d, e).Text)
                                    End If
                                Next
                            End If

                            ' This branch runs only when the left join found no detail for the
                            ' month, so GrossSalary arrives null. Val gives 0, so the component
                            ' sum fills the salary cell and the pink check is not reached.
                            If Val(rowCurrentRow("GrossSalary").ToString) = 0 Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text = sum
                            Else
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text = rowCurrentRow("GrossSalary").ToString
                                If Not sum = Val(Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text) Then
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).BackColor = Color.Pink
                                End If
                            End If

                            ' The FBP check is repeated on the values taken from the increment
                            ' entry.
                            If blnFBPAllPresent = True And intFBPColumn > 0 Then
                                If Not Val(Me.sprPaymentStructure_Sheet1.Cells(d, intFBPColumn).Text) = Fbptotal Then
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intFBPColumn).BackColor = Color.Pink
                                End If
                            End If

                            ' Deductions also come from the increment entry and are totalled the
                            ' same way as in the first branch.
                            If intDeductionColumn > 0 Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intDeductionColumn).Text = 0
                                For e = intPTColumn + 1 To intDeductionColumn - 1
                                    PayColumn = Me.sprPaymentStructure_Sheet1.Columns(e).Label
                                    Me.sprPaymentStructure_Sheet1.Cells(d, e).Text = IIf(IsDBNull(InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)(PayColumn)) = True, 0, InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)(PayColumn))
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intDeductionColumn).Text = Val(Me.sprPaymentStructure_Sheet1.Cells(d, intDeductionColumn).Text) + Val(Me.sprPaymentStructure_Sheet1.Cells(d, e).Text)
                                Next
                            End If
                            ' HRA applicability comes from the increment entry, False when null.
                            Me.sprPaymentStructure_Sheet1.Cells(d, intHRAApplicable).Value = IIf(IsDBNull(InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("HRAApplicable")) = True, False, InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("HRAApplicable"))
                            ' The audit fields come from the fetched row. It has no detail for
                            ' this month, so they come out empty.
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn).Value = rowCurrentRow("LastModifiedBy").ToString
                            If IsDate(rowCurrentRow("LastModifiedOn").ToString) Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn + 1).Value = CDate(rowCurrentRow("LastModifiedOn").ToString).ToString("dd/MM/yyyy HH:mm:ss")
                            End If
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn + 2).Value = rowCurrentRow("Remark").ToString
                            ' The rent tick and amount come from the increment entry. A null rent
                            ' amount shows as 0.
                            If IIf(IsDBNull(InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("RentedHouse")) = True, False, InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("RentedHouse")) = True Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intRentedHouseColumn).Value = True
                                Me.sprPaymentStructure_Sheet1.Cells(d, intRentPaidColumn).Text = IIf(IsDBNull(InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag = 1")(0)("RentPaidPerMonth")) = True, 0, InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag = 1")(0)("RentPaidPerMonth"))
                            End If
                            ' The increment slab comes from the increment entry, empty when null.
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryIncrementColumn).Text = IIf(IsDBNull(InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("IncrementSlab")) = True, "", InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("IncrementSlab"))
                            ' Surcharge follows the first branch's rule (only 1 ticks the box),
                            ' applied to the increment entry.
                            If IsDBNull(InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("SurchargeApplicable")) = True Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSurchargeApplicableColumn).Value = False
                            Else
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSurchargeApplicableColumn).Value = IIf(InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("SurchargeApplicable") = 1, True, False)
                            End If
                            ' Pay-scale colouring uses the increment entry's PayScaleRange,
                            ' treated as empty when null.
                            If Not IIf(IsDBNull(InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("PayScaleRange")) = True, "", InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("PayScaleRange")) = "" Then
                                Me.sprPaymentStructure_Sheet1.RowHeader.Cells(d, 1).Tag = InrementToGiveManually.Select("MasterID=" & rowCurrentRow("MasterID").ToString & " And IncrementFlag=1")(0)("PayScaleRange")
                                PayScaleRange = Split(Me.sprPaymentStructure_Sheet1.RowHeader.Cells(d, 1).Tag, ":")
                                If PayScaleRange.length >= 1 Then
                                    If PayScale.Tables(0).Select("PayScaleName='" & PayScaleRange(0) & "'").Length > 0 Then
                                        Me.sprPaymentStructure_Sheet1.RowHeader.Cells(d, 1).BackColor = Color.FromArgb(Convert.ToInt64((PayScale.Tables(0).Select("PayScaleName='" & PayScaleRange(0) & "'")(0)("ScaleColor"))))
                                    End If
                                End If
                            End If
                            ' Blue-violet text marks rows built from a pending manual increment.
                            Me.sprPaymentStructure_Sheet1.Rows(d).ForeColor = Color.BlueViolet
                            ' Locking starts again here. Month-end derivation and gross-salary
                            ' unlocking then repeat the first branch's rules.
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = True
                            ' The month cell holds the selected month, so the prepared month-end
                            ' date is used.
                            If UCase(Me.cboMonth.Text) = UCase(Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text) Then
                                strDate = strMonthEndDate
                            Else
                                strDate = "01/" & UCase(Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text) & "/1999"
                                Select Case UCase(cboMonth.Items(0))
                                    Case "MAR"
                                        If Month(DateValue(strDate)) >= 3 And Month(DateValue(strDate)) <= 12 Then
                                            strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                                        Else
                                            strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                                        End If
                                    Case Else
                                        If Month(DateValue(strDate)) >= 4 And Month(DateValue(strDate)) <= 12 Then
                                            strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                                        Else
                                            strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                                        End If
                                End Select
                            End If
                            ' Same three-way unlock decision as in the first branch.
                            If frmOrganisationIndex.cboOfficeType.Text = "StandAlone" Then
                                If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And FormulaDate<='" & DateValue(strDate) & "'").Length > 0 Then
                                    Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                                End If
                            Else
                                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                                    'Party How Pays Branchwise
                                    If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And Branch='" & Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text & "' And FormulaDate <='" & DateValue(strDate) & "'").Length > 0 Then
                                        Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                                    End If
                                Else
                                    If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And FormulaDate<='" & DateValue(strDate) & "'", "FormulaDate DESC").Length > 0 Then
                                        Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                                    End If
                                End If
                            End If
                            '16 June 2012 for PF
                            If dtPFESICDetails.Select("EmpID=" & Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text.ToString & "").Length = 0 Then
                                ' PF and ESIC settings come from the fetched row, not the
                                ' increment entry.
                                dr = Me.dtPFESICDetails.NewRow
                                dr("EmpID") = Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text
                                dr("PFApplicable") = Val(rowCurrentRow("PFApplicable").ToString)
                                dr("PFDate") = rowCurrentRow("PFApplicableDate").ToString
                                dr("PFAmount") = Val(rowCurrentRow("PFAmountConsidered").ToString)
                                dr("ESICApplicable") = Val(rowCurrentRow("ESICApplicable").ToString)
                                dr("ESICDate") = rowCurrentRow("ESICEffectiveDate").ToString
                                dtPFESICDetails.Rows.Add(dr)
                            End If
                        End If
                    Else
                        ' Neither this month's detail nor a pending increment exists. The employee
                        ' is shown only if ds_PayStructureAdd has no record for them in an earlier
                        ' month of this year, which gives a new employee an empty row to fill in.
                        If ds_PayStructureAdd.Tables(0).Select("EmployeeID=" & rowCurrentRow("MasterID").ToString & "", "MonthNo DESC").Length = 0 Then
                            Flag = True
                            ' The join date is converted straight from the field, so a null value
                            ' throws and ends the load through ErrHand.
                            strJoinDate = rowCurrentRow("Joindate")
                            ' A null leaving date becomes an empty string, which IsDate rejects,
                            ' so Flag stays True.
                            strLeavingDate = IIf(IsDBNull(rowCurrentRow("LeavingDate")) = True, "", rowCurrentRow("LeavingDate"))
                            If IsDate(strLeavingDate) = True AndAlso DateValue(strLeavingDate) < DateValue(strMonthStartDate) Then Flag = False
                            ' Same active-in-month test as the other branches.
                            If DateValue(Convert.ToDateTime(strJoinDate)) <= DateValue(strMonthEndDate) And Flag = True Then
                                d = d + 1
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn).Tag = ""
                                Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text = rowCurrentRow("MasterID").ToString
                                Me.sprPaymentStructure_Sheet1.Cells(d, 1).Text = rowCurrentRow("EmpID").ToString
                                Me.sprPaymentStructure_Sheet1.Cells(d, 1).Tag = IIf(IsDBNull(rowCurrentRow("PhysicallyHandicapped")) = True, False, rowCurrentRow("PhysicallyHandicapped"))
                                strName = rowCurrentRow("FirstName").ToString
                                strName = strName & Space(1) & rowCurrentRow("MiddleName").ToString
                                strName = strName & Space(1) & rowCurrentRow("LastName").ToString
                                Me.sprPaymentStructure_Sheet1.Cells(d, 2).Text = Trim(strName)
                                Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text = Me.cboMonth.Text
                                Select Case FormulaDefinitionParameter
                                    Case 0
                                        Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Branch").ToString
                                    Case 1
                                        Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Class").ToString
                                    Case 2
                                        Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Group").ToString
                                    Case 3
                                        Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Designation").ToString
                                End Select

                                ' Column 4 shows the employee's class where the other branches
                                ' show a pay grade.
                                Me.sprPaymentStructure_Sheet1.Cells(d, 4).Text = rowCurrentRow("Class").ToString
                                ' Grade pay is filled only for the deductor type at index 0 and
                                ' only when a grade-pay column exists.
                                If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 And intGradePayColumn > 0 Then
                                    ' Looks up grade-pay entries for this class that take effect
                                    ' on or before the month's end. The DESC sort puts the latest
                                    ' first: with two qualifying effective dates, the later one's
                                    ' grade pay is used.
                                    If frmOrganisationIndex.dsGradePay.Tables(0).Select("ClassName='" & Me.sprPaymentStructure_Sheet1.Cells(d, 4).Text & "' And GradePayEffectFrom<='" & DateValue(strMonthEndDate) & "'", "GradePayEffectFrom DESC").Length > 0 Then
                                        Me.sprPaymentStructure_Sheet1.Cells(d, intGradePayColumn).Text = IIf(IsDBNull(frmOrganisationIndex.dsGradePay.Tables(0).Select("ClassName='" & Me.sprPaymentStructure_Sheet1.Cells(d, 4).Text & "' And GradePayEffectFrom<='" & DateValue(strMonthEndDate) & "'", "GradePayEffectFrom DESC")(0)("GradePay")) = True, 0, frmOrganisationIndex.dsGradePay.Tables(0).Select("ClassName='" & Me.sprPaymentStructure_Sheet1.Cells(d, 4).Text & "' And GradePayEffectFrom<='" & DateValue(strMonthEndDate) & "'", "GradePayEffectFrom DESC")(0)("GradePay"))
                                        ' The grade pay, 0 when null, is also written as the gross
                                        ' salary, since no other components are filled for this
                                        ' row.
                                        Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text = Val(Me.sprPaymentStructure_Sheet1.Cells(d, intGradePayColumn).Text)
                                    End If
                                End If
                                ' Locking, month-end derivation, unlocking and PF/ESIC capture
                                ' follow the first branch.
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = True
                                ' The month cell holds the selected month, so the prepared
                                ' month-end date applies.
                                If UCase(Me.cboMonth.Text) = UCase(Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text) Then
                                    strDate = strMonthEndDate
                                Else
                                    strDate = "01/" & UCase(Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text) & "/1999"
                                    Select Case UCase(cboMonth.Items(0))
                                        Case "MAR"
                                            If Month(DateValue(strDate)) >= 3 And Month(DateValue(strDate)) <= 12 Then
                                                strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                                            Else
                                                strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                                            End If
                                        Case Else
                                            If Month(DateValue(strDate)) >= 4 And Month(DateValue(strDate)) <= 12 Then
                                                strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                                            Else
                                                strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                                            End If
                                    End Select
                                End If
                                If frmOrganisationIndex.cboOfficeType.Text = "StandAlone" Then
                                    If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And FormulaDate<='" & DateValue(strDate) & "'").Length > 0 Then
                                        Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                                    End If
                                Else
                                    If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                                        'Party How Pays Branchwise
                                        If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And Branch='" & Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text & "' And FormulaDate <='" & DateValue(strDate) & "'").Length > 0 Then
                                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                                        End If
                                    Else
                                        If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And FormulaDate<='" & DateValue(strDate) & "'", "FormulaDate DESC").Length > 0 Then
                                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                                        End If
                                    End If
                                End If
                                '16 June 2012 for PF
                                If dtPFESICDetails.Select("EmpID=" & Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text.ToString & "").Length = 0 Then
                                    ' PF and ESIC settings are captured from the fetched row as in
                                    ' the other branches.
                                    dr = Me.dtPFESICDetails.NewRow
                                    dr("EmpID") = Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text
                                    dr("PFApplicable") = Val(rowCurrentRow("PFApplicable").ToString)
                                    dr("PFDate") = rowCurrentRow("PFApplicableDate").ToString
                                    dr("PFAmount") = Val(rowCurrentRow("PFAmountConsidered").ToString)
                                    dr("ESICApplicable") = Val(rowCurrentRow("ESICApplicable").ToString)
                                    dr("ESICDate") = rowCurrentRow("ESICEffectiveDate").ToString
                                    dtPFESICDetails.Rows.Add(dr)
                                End If
                            End If
                        End If
                    End If
                Next
                ' Once every fetched row has been handled, the progress panel is hidden and the
                ' grid is usable again.
                grpProgBarload.Visible = False
                Me.sprPaymentStructure.Enabled = True

                'Modify on 04 June 2010 For employee Month-Wise if Block 
            ElseIf intMonth = 0 Then
                ' The whole-year view writes one grid row per stored month of each matching
                ' employee, so the month column is shown.
                Me.sprPaymentStructure_Sheet1.Columns(3).Visible = True
                ' The inner join means only employees with salary detail for the year appear. The
                ' filters appended below extend the ON condition, which for an inner join acts
                ' like a Where clause.
                StrSql = "Select A.EmployeeID As MasterID,A.FirstName,A.MiddleName,A.LastName,A.Branch,A.EmpID,A.SrNo,A.Class,A.PhysicallyHandicapped,A.Designation,A.[Group],B.* From [EmployeeInfo] A INNER JOIN " & _
                      " (Select C.* From [Deductor Salray Detail] C  Where C.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And C.DeductorId=" & intDeductorId.ToString & " And  C.AY=@AY) B " & _
                       " On A.EmployeeID=B.EmployeeID"

                'Modify on 04 Sep 2010 For Branch Search In Pay-Structure
                If Me.cboSearchBranch.SelectedIndex = -1 OrElse Me.cboSearchBranch.SelectedIndex = 0 Then
                    ' The branch, working-at, department, class, status, retirement, employee and
                    ' PF filters match those of the single-month query. The pay-scale test
                    ' differs.
                    If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                        StrSql &= " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    Else
                        StrSql &= ""
                    End If
                Else
                    StrSql &= " And Upper(A.Branch)=@Branch"
                End If
                '05 Nov 2010 For Working Search in Pay-Structure
                If Me.cboWorkingAt.SelectedIndex = -1 OrElse Me.cboWorkingAt.SelectedIndex = 0 Then
                    StrSql &= ""
                Else
                    StrSql &= " And Upper(A.WorkingAT)=@WorkingAt"
                End If
                '05 Nov 2010 For Department Search in Pay-Structure
                If Me.cboDepartment.SelectedIndex = -1 OrElse Me.cboDepartment.SelectedIndex = 0 Then
                    StrSql &= ""
                Else
                    StrSql &= " And Upper(A.Department)=@Department"
                End If
                '05 Nov 2010 For Class Search in Pay-Structure
                If Me.cboClass.SelectedIndex = -1 OrElse Me.cboClass.SelectedIndex = 0 Then
                    StrSql &= ""
                Else
                    StrSql &= " And Upper(A.[Group])=@Group"
                End If
                '05 Nov 2010 For Status Search in Pay-Structure
                Select Case Me.cboStatus.SelectedIndex
                    Case -1, 0
                        StrSql &= ""
                    Case 1
                        StrSql &= " And Upper(A.EmployementType)='ON CONTRCT'"
                    Case 2
                        StrSql &= " And Upper(A.EmployementType)='ON DAILYWAGES'"
                    Case 3
                        StrSql &= " And Upper(A.EmployementType)='ON PAYROLL'"
                    Case 4
                        StrSql &= " And Upper(A.Sex)='FEMALE'"
                    Case 5
                        StrSql &= " And Upper(A.Sex)='MALE'"
                End Select
                'Modify on 10 Dec 2010 For The Retired And Serving Employee 
                Select Case frmOrganisationIndex.varRUSDA
                    Case RUSDA.Show_R
                        StrSql &= " And (A.ERUA=1 Or A.ERUA Is Null)"
                    Case RUSDA.Show_U
                        StrSql &= " And A.ERUA=0"
                End Select
                '05 Nov 2010 For Employee Search in Pay-Structure
                If Me.cboEmpList.SelectedIndex = -1 OrElse Me.cboEmpList.SelectedIndex = 0 Then
                    StrSql &= ""
                Else
                    StrSql &= " And A.EmployeeID=" & Me.cboEmpList.Items(cboEmpList.SelectedIndex)(1).ToString & ""
                End If
                '05 Nov 2010 For PayScaleRange Search in Pay-Structure
                If Me.cboPayScalSort.SelectedIndex = -1 OrElse Me.cboPayScalSort.SelectedIndex = 0 Then
                    StrSql &= ""
                Else
                    ' The pay-scale prefix match is made directly on the year's detail rows, with
                    ' both sides upper-cased.
                    StrSql &= " And Upper(B.PayScaleRange) Like @PayScale"
                End If
                '11 April 2012 For Show PF Employees In Paystructure
                If chkShowPFEMployees.Checked = True Then
                    StrSql &= " And A.EmployeeID In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  PFApplicable= 1)"
                End If
                '14 April 2012 For Show ESIC in Paystructure
                StrSql = "Select E.EmployeeID As ESICEmpID,E.ESICEffectiveDate,E.ESICApplicable,Q.* From [Employee ESIC Details] E RIGHT JOIN " & _
                         " (Select Distinct P.EmployeeID As PFEmpID,P.PFApplicable,P.PFApplicableDate,P.PFAmountConsidered,E.* From [Employee PFVPF Details] P RIGHT JOIN " & _
                         " (" & StrSql & ")" & _
                         "  E On P.EmployeeID=E.MasterID ) Q On " & _
                         " E.EMployeeID=Q.MasterID "

                ' The statement above applies the same PF and ESIC right-join wrapping without the
                ' deductor condition on the ESIC table. In its ON clause the outer alias E names
                ' the ESIC table, not the inner query. With no Where clause yet, the employee-code
                ' condition starts one.
                If Not txtEmpCode.Text = "" Then
                    StrSql &= " Where Q.EmpID=@EmpCode"
                End If
                '10 July 2012 For The Sort by Code or SrNo or by Name
                If blnAlwaysSortEmployeeByCode Then
                    ' The same three sort choices apply, each followed by MonthNo so each
                    ' employee's months appear in order.
                    StrSql = StrSql & " Order By Q.EmpID,Q.MOnthNo"
                Else
                    If blnSortEmployeeBySrNo Then
                        StrSql = StrSql & " Order By Q.SrNo,Q.MonthNo"
                    Else
                        StrSql = StrSql & " Order By Q.FirstName,Q.MiddleName,Q.LastName , Q.MonthNo"
                    End If
                End If


                Dim da As New SqlClient.SqlDataAdapter
                Dim ds As New DataSet
                Dim rowCurrentRow As DataRow
                Dim dtCurrentTable As New DataTable


                CheckDatabaseConnection()
                da = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                ' This query has no month placeholder, so @MonthName is not supplied.
                da.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4))
                da.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
                da.SelectCommand.Parameters.AddWithValue("@Branch", UCase(Me.cboSearchBranch.Text))
                da.SelectCommand.Parameters.AddWithValue("@WorkingAt", UCase(Me.cboWorkingAt.Text))
                da.SelectCommand.Parameters.AddWithValue("@Department", UCase(Me.cboDepartment.Text))
                da.SelectCommand.Parameters.AddWithValue("@Group", UCase(Me.cboClass.Text))
                ' Upper-cased to match the Upper() applied to PayScaleRange in the SQL.
                da.SelectCommand.Parameters.AddWithValue("@PayScale", UCase(Me.cboPayScalSort.Text) & "%")
                da.SelectCommand.Parameters.AddWithValue("@EmpCode", txtEmpCode.Text)
                da.Fill(ds, "Payscale")

                dtCurrentTable = ds.Tables("Payscale")
                ProgressBarl.Minimum = 0
                ProgressBarl.Maximum = dtCurrentTable.Rows.Count
                ProgressBarl.Value = 0
                ' The grid gets ten spare rows beyond the fetched count.
                Me.sprPaymentStructure_Sheet1.RowCount = dtCurrentTable.Rows.Count + 10
                grpProgBarload.Visible = True
                Me.sprPaymentStructure.Enabled = False
                ' Every fetched row is written, so d is both the source index and the grid row.
                For d = 0 To dtCurrentTable.Rows.Count - 1
                    Application.DoEvents()
                    ProgressBarl.PerformStep()
                    ' Percentage of rows processed, computed as in the single-month loop.
                    lblPercent.Text = Math.Round(((d + 1) / dtCurrentTable.Rows.Count) * 100).ToString & "%"
                    rowCurrentRow = dtCurrentTable.Rows(d)
                    Fbptotal = 0
                    Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text = rowCurrentRow("MasterID").ToString
                    Me.sprPaymentStructure_Sheet1.Cells(d, 1).Text = rowCurrentRow("EmpID").ToString
                    Me.sprPaymentStructure_Sheet1.Cells(d, 1).Tag = IIf(IsDBNull(rowCurrentRow("PhysicallyHandicapped")) = True, False, rowCurrentRow("PhysicallyHandicapped"))
                    strName = rowCurrentRow("FirstName").ToString
                    strName = strName & Space(1) & rowCurrentRow("MiddleName").ToString
                    strName = strName & Space(1) & rowCurrentRow("LastName").ToString
                    Me.sprPaymentStructure_Sheet1.Cells(d, 2).Text = Trim(strName)
                    ' The month comes from each row. Rows whose month differs from the month
                    ' list's text take the computed month-end path below.
                    Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text = rowCurrentRow("MonthName").ToString
                    Select Case FormulaDefinitionParameter
                        Case 0
                            Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Branch").ToString
                        Case 1
                            Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Class").ToString
                        Case 2
                            Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Group").ToString
                        Case 3
                            Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text = rowCurrentRow("Designation").ToString
                    End Select
                    ' The flag list is sorted for BinarySearch as in the single-month view.
                    strArrFlag = Split(rowCurrentRow("FormulaChangedFlag").ToString, "$")
                    Array.Sort(strArrFlag)
                    Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn).Tag = ""
                    Me.sprPaymentStructure_Sheet1.Cells(d, 4).Text = rowCurrentRow("PayGrade").ToString
                    ' The revision date is filled into column 5.
                    Me.sprPaymentStructure_Sheet1.Cells(d, 5).Text = rowCurrentRow("RevisionWEFDate").ToString
                    sum = 0
                    If intSalaryColumn > 0 Then
                        Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text = 0
                        For e = 6 To intSalaryColumn - 1
                            PayColumn = Me.sprPaymentStructure_Sheet1.Columns(e).Label
                            Me.sprPaymentStructure_Sheet1.Cells(d, e).Text = IIf(IsDBNull(rowCurrentRow(PayColumn)), 0, rowCurrentRow(PayColumn))
                            ' All component columns are summed here, with no "Exclude" check.
                            sum = sum + Val(Me.sprPaymentStructure_Sheet1.Cells(d, e).Text)
                            If Array.BinarySearch(strArrFlag, PayColumn) >= 0 Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, e).Tag = 1
                                Me.sprPaymentStructure_Sheet1.Cells(d, e).ForeColor = Color.Red
                            End If
                            If Me.sprPaymentStructure_Sheet1.Columns(e).Tag = True Then
                                Fbptotal = Fbptotal + Val(Me.sprPaymentStructure_Sheet1.Cells(d, e).Text)
                            End If
                        Next
                    End If
                    ' Same stored-gross versus component-sum check as the single-month view.
                    If Val(rowCurrentRow("GrossSalary").ToString) = 0 Then
                        Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text = sum
                    Else
                        Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text = rowCurrentRow("GrossSalary").ToString
                        If Not sum = Val(Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Text) Then
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).BackColor = Color.Pink
                        End If
                    End If
                    ' The FBP total is compared in the same way for each month row.
                    If blnFBPAllPresent = True And intFBPColumn > 0 Then
                        If Not Val(Me.sprPaymentStructure_Sheet1.Cells(d, intFBPColumn).Text) = Fbptotal Then
                            Me.sprPaymentStructure_Sheet1.Cells(d, intFBPColumn).BackColor = Color.Pink
                        End If
                    End If
                    ' Deductions are totalled over the same column range as before.
                    If intDeductionColumn > 0 Then
                        Me.sprPaymentStructure_Sheet1.Cells(d, intDeductionColumn).Text = 0
                        For e = intPTColumn + 1 To intDeductionColumn - 1
                            PayColumn = Me.sprPaymentStructure_Sheet1.Columns(e).Label
                            Me.sprPaymentStructure_Sheet1.Cells(d, e).Text = IIf(IsDBNull(rowCurrentRow(PayColumn)), 0, rowCurrentRow(PayColumn))
                            Me.sprPaymentStructure_Sheet1.Cells(d, intDeductionColumn).Text = Val(Me.sprPaymentStructure_Sheet1.Cells(d, intDeductionColumn).Text) + Val(Me.sprPaymentStructure_Sheet1.Cells(d, e).Text)
                        Next
                    End If
                    ' Increment slab, surcharge, pay-scale colour, HRA, audit fields and rent use
                    ' the same rules as the first branch of the single-month loop.
                    Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryIncrementColumn).Text = rowCurrentRow("IncrementSlab").ToString
                    If IsDBNull(rowCurrentRow("SurchargeApplicable")) = True Then
                        Me.sprPaymentStructure_Sheet1.Cells(d, intSurchargeApplicableColumn).Value = False
                    Else
                        Me.sprPaymentStructure_Sheet1.Cells(d, intSurchargeApplicableColumn).Value = IIf(rowCurrentRow("SurchargeApplicable") = 1, True, False)
                    End If
                    ' An empty PayScaleRange leaves the row header untagged and uncoloured.
                    If Not rowCurrentRow("PayScaleRange").ToString = "" Then
                        Me.sprPaymentStructure_Sheet1.RowHeader.Cells(d, 1).Tag = rowCurrentRow("PayScaleRange").ToString
                        PayScaleRange = Split(Me.sprPaymentStructure_Sheet1.RowHeader.Cells(d, 1).Tag, ":")
                        If PayScaleRange.length >= 1 Then
                            If PayScale.Tables(0).Select("PayScaleName='" & PayScaleRange(0) & "'").Length > 0 Then
                                Me.sprPaymentStructure_Sheet1.RowHeader.Cells(d, 1).BackColor = Color.FromArgb(Convert.ToInt64((PayScale.Tables(0).Select("PayScaleName='" & PayScaleRange(0) & "'")(0)("ScaleColor"))))
                            End If
                        End If
                    End If
                    Me.sprPaymentStructure_Sheet1.Cells(d, intHRAApplicable).Value = IIf(IsDBNull(rowCurrentRow("HRAApplicable")) = True, False, rowCurrentRow("HRAApplicable"))
                    Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn).Value = rowCurrentRow("LastModifiedBy").ToString
                    If IsDate(rowCurrentRow("LastModifiedOn").ToString) Then
                        Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn + 1).Value = CDate(rowCurrentRow("LastModifiedOn").ToString).ToString("dd/MM/yyyy HH:mm:ss")
                    End If
                    Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryModifiedByColumn + 2).Value = rowCurrentRow("Remark").ToString
                    If IIf(IsDBNull(rowCurrentRow("RentedHouse")) = True, False, rowCurrentRow("RentedHouse")) = True Then
                        Me.sprPaymentStructure_Sheet1.Cells(d, intRentedHouseColumn).Value = True
                        Me.sprPaymentStructure_Sheet1.Cells(d, intRentPaidColumn).Text = Val(rowCurrentRow("RentPaidPerMonth").ToString)
                    End If
                    ' Gross salary is locked, then unlocked under the same formula rules,
                    ' evaluated for each row's own month.
                    Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = True
                    '26 Nov 2009 For Month End Date
                    If UCase(Me.cboMonth.Text) = UCase(Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text) Then
                        ' A row whose month equals the month list's text uses the prepared
                        ' month-end date. Every other month is computed from the financial-year
                        ' text as shown earlier.
                        strDate = strMonthEndDate
                    Else
                        strDate = "01/" & UCase(Me.sprPaymentStructure_Sheet1.Cells(d, 3).Text) & "/1999"
                        Select Case UCase(cboMonth.Items(0))
                            Case "MAR"
                                If Month(DateValue(strDate)) >= 3 And Month(DateValue(strDate)) <= 12 Then
                                    strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                                Else
                                    strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                                End If
                            Case Else
                                If Month(DateValue(strDate)) >= 4 And Month(DateValue(strDate)) <= 12 Then
                                    strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                                Else
                                    strDate = System.DateTime.DaysInMonth(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Month(DateValue(strDate))).ToString & "/" & Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                                End If
                        End Select
                    End If
                    ' The StandAlone, branchwise and date-only formula tests repeat those of the
                    ' single-month view.
                    If frmOrganisationIndex.cboOfficeType.Text = "StandAlone" Then
                        If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And FormulaDate<='" & DateValue(strDate) & "'").Length > 0 Then
                            Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                        End If
                    Else
                        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                            'Party How Pays Branchwise
                            If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And Branch='" & Me.sprPaymentStructure_Sheet1.Cells(d, intBranchColumn).Text & "' And FormulaDate <='" & DateValue(strDate) & "'").Length > 0 Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                            End If
                        Else
                            If PayFormula.Tables(0).Select("PercentContributionOn='Gross Salary' And FormulaDate<='" & DateValue(strDate) & "'", "FormulaDate DESC").Length > 0 Then
                                Me.sprPaymentStructure_Sheet1.Cells(d, intSalaryColumn).Locked = False
                            End If
                        End If
                    End If
                    '16 June 2012 for PF
                    If dtPFESICDetails.Select("EmpID=" & Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text.ToString & "").Length = 0 Then
                        ' An employee has several month rows here, but only the first one fetched
                        ' records PF and ESIC settings.
                        dr = Me.dtPFESICDetails.NewRow
                        dr("EmpID") = Me.sprPaymentStructure_Sheet1.Cells(d, 0).Text
                        dr("PFApplicable") = Val(rowCurrentRow("PFApplicable").ToString)
                        dr("PFDate") = rowCurrentRow("PFApplicableDate").ToString
                        dr("PFAmount") = Val(rowCurrentRow("PFAmountConsidered").ToString)
                        dr("ESICApplicable") = Val(rowCurrentRow("ESICApplicable").ToString)
                        dr("ESICDate") = rowCurrentRow("ESICEffectiveDate").ToString
                        dtPFESICDetails.Rows.Add(dr)
                    End If
                Next
                ' Progress panel hidden and grid re-enabled after the last row.
                grpProgBarload.Visible = False
                Me.sprPaymentStructure.Enabled = True
            End If
            ' Pay columns from 6 to the third-last column are set to a width of 90 in both views.
            For e = 6 To Me.sprPaymentStructure_Sheet1.ColumnCount - 3
                With sprPaymentStructure_Sheet1.Columns(e)
                    .Width = 90
                End With
            Next
            ' Admin-level users see the three audit columns starting at intSalaryModifiedByColumn;
            ' everyone else has them hidden.
            If blnAdminLevel Then
                Me.sprPaymentStructure_Sheet1.Columns(intSalaryModifiedByColumn).Visible = True
                Me.sprPaymentStructure_Sheet1.Columns(intSalaryModifiedByColumn + 1).Visible = True
                Me.sprPaymentStructure_Sheet1.Columns(intSalaryModifiedByColumn + 2).Visible = True
            Else
                Me.sprPaymentStructure_Sheet1.Columns(intSalaryModifiedByColumn).Visible = False
                Me.sprPaymentStructure_Sheet1.Columns(intSalaryModifiedByColumn + 1).Visible = False
                Me.sprPaymentStructure_Sheet1.Columns(intSalaryModifiedByColumn + 2).Visible = False
            End If
' Both the normal path and the error path finish here.
ExitHand:
            ' The form-wide StrSql string is cleared so the next query starts empty.
            StrSql = Nothing
            Exit Sub
' Reports the error text, then restores the progress panel and grid that the loops had hidden or
' disabled.
ErrHand:
            MsgBox("Error at frmEmployeePayStructure - LoadPayStructureNew :" & Err.Description, MsgBoxStyle.OkOnly)
            grpProgBarload.Visible = False
            Me.sprPaymentStructure.Enabled = True
            ' Resume returns to ExitHand so the error path also clears StrSql before leaving.
            Resume ExitHand
        End If
    End Sub

#End Region

End Class
