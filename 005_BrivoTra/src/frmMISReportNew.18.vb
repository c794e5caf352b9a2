' Builds the employee-wise loan summary grid when its menu item is clicked. The handler lays out
' an eleven-column sheet, runs one SQL query that totals each employee's principal, interest and
' salary deductions per loan, and writes one row per loan with a computed balance. It uses
' form-level state it shares with other reports: the connection, command and reader fields, the
' deductor assessee number, the fraction setting and the organisation filter. The display and
' header routines run before the layout, and CustomizeReportStructure runs after the reader is
' closed.
Imports System.Math
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Excel

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    Private Sub EmployeeWiseLoanSummaryReportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeWiseLoanSummaryReportToolStripMenuItem1.Click
        ' Stores the drop-down's and this item's Tag values in the form-level ParentTag and
        ' ChildTag fields before the shared display routines run.
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = EmployeeWiseLoanSummaryReportToolStripMenuItem1.Tag
        Me.Cursor = Cursors.WaitCursor
        Call FormDisplaySetting()
        Me.chkIncludeLeftEmployee.Visible = False
        Call ReportHeaderPanelSetting("Employeewise Loan Details / Summary Report")
        ' Thirty rows is only the starting size; the read loop adds rows as records arrive.
        Me.sprReport_Sheet1.RowCount = 30

        ' Dropping to zero columns first clears whatever layout the previous report left, so the
        ' eleven columns below start fresh.
        Me.sprReport_Sheet1.ColumnCount = 0
        Me.sprReport_Sheet1.ColumnCount = 11
        Me.sprReport_Sheet1.ColumnHeader.Visible = True
        Me.sprReport_Sheet1.RowHeader.Visible = False
        Me.sprReport_Sheet1.ColumnHeader.RowCount = 1
        Me.sprReport_Sheet1.Columns(0).Label = "Department"
        Me.sprReport_Sheet1.Columns(1).Label = "Designation"
        Me.sprReport_Sheet1.Columns(2).Label = "Emp.Code"
        Me.sprReport_Sheet1.Columns(3).Label = "Emp.Name"
        Me.sprReport_Sheet1.Columns(4).Label = "Loan Type"
        Me.sprReport_Sheet1.Columns(5).Label = "Date"
        Me.sprReport_Sheet1.Columns(6).Label = "Loan Amount"
        Me.sprReport_Sheet1.Columns(7).Label = "Priciple"
        Me.sprReport_Sheet1.Columns(8).Label = "Interest"
        Me.sprReport_Sheet1.Columns(9).Label = "Loan Deducted"
        Me.sprReport_Sheet1.Columns(10).Label = "Loan Balance"
        ' Filtering is offered on the four descriptive columns only; the amount columns stay
        ' unfiltered.
        Me.sprReport_Sheet1.Columns(0, 3).AllowAutoFilter = True
        Me.sprReport_Sheet1.Columns(0, 3).MergePolicy = 1
        Dim cnt1 As Integer
        Dim dtType As New FarPoint.Win.Spread.CellType.DateTimeCellType
        ' TypeCasting For Datetime Formatting

        dtType.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        dtType.UserDefinedFormat = "dd-MMM-yy"
        Dim ntTypeR As FarPoint.Win.Spread.CellType.NumberCellType
        ntTypeR = New FarPoint.Win.Spread.CellType.NumberCellType()
        ' One number format is shared by all five amount columns, so this flag switches them all
        ' between whole numbers and two decimals.
        If blnExcludeFraction = True Then
            ntTypeR.DecimalPlaces = 0
        Else
            ntTypeR.DecimalPlaces = 2
        End If
        ' Sums principal, interest and salary deductions per employee, loan name and loan date.
        ' The LEFT JOIN matches an installment's due month to the salary month. An installment
        ' with no salary row adds nothing to LoanDeducted, and ISNULL turns an all-null sum into
        ' 0. Installments falling due in the same month share that month's deduction in
        ' proportion to their principal and interest.
        StrSql = "Select Emp.EmpID,Emp.FirstName,Emp.MiddleName,Emp.LastName,Emp.Department,EMp.Designation,EmpLoan.* From [EmployeeInfo] Emp INNER JOIN  " & _
                          " (Select Y.LoanAmount ,S.* From [Employee Loan Basic Details] Y INNER JOIN " & _
                          " (Select X.LEmployeeID,X.LoanName,X.LoanDate,ISNULL(Sum(X.PrincipleSum),0) As LoanPrinciple  ,ISNULL(Sum(X.Inerest),0) As LoanInterest,ISNULL(Sum(X.LoanInstallment * (ISNULL(X.PrincipleSum,0) + ISNULL(X.Inerest,0)) / NULLIF(X.DueTotal,0)),0) As LoanDeducted From " & _
                          " (Select EmployeeID As LEmployeeID,LoanName,LoanDate,TotalPrinciple,TotalInterest,LoanAmount,C.* From  [Employee Loan Basic Details] INNER JOIN (  Select EmployeeId As loanEmployeeID ,LoanID,LDate,PrincipleSum,Inerest,InstallmentDues,B.*,D.DueTotal From [Employee Loan Intstallment details] LEFT JOIN " & _
                          " (select EmployeeId As SalaryId,LoanInstallment,AdvanceMonth From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") B On " & _
                          " InstallmentDues=B.AdvanceMonth And EmployeeID=B.SalaryID LEFT JOIN (Select EmployeeId As DueEmployeeID,InstallmentDues As DueMonth,Sum(ISNULL(PrincipleSum,0) + ISNULL(Inerest,0)) As DueTotal From [Employee Loan Intstallment details] Where DeductorAssesseeNo=@DeductorAssesseeNo Group By EmployeeId,InstallmentDues) D On" & _
                          " InstallmentDues=D.DueMonth And EmployeeID=D.DueEmployeeID Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") C On EmployeeID=C.loanEmployeeID And LoanName=C.LoanID And LoanDate=C.LDate Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") X Group By " & _
                          " X.LEmployeeID,X.LoanName,X.LoanDate) S On Y.EmployeeID=s.LEmployeeID And Y.LoanName=s.LoanName And Y.LoanDate=s.LoanDate Where Y.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " ) EmpLoan" & _
                          " On  Emp.EmployeeID=EmpLoan.LEmployeeID Where Emp.EmployeeID Is Not Null "
        ' Show_R keeps employees whose ERUA is 1 or null, Show_U keeps those whose ERUA is 0, and
        ' any other setting adds no condition.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql = StrSql & " And (Emp.ERUA=1 Or Emp.ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                StrSql = StrSql & " And Emp.ERUA=0"
        End Select
        ' Ordering by employee, then loan date, keeps each employee's loans on adjacent rows.
        StrSql = StrSql & " Order By Emp.EmpID,EmpLoan.Loandate "


        Call CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' A timeout of 0 lets the command run with no time limit.
        sqlCmdTPForms.CommandTimeout = 0
        ' Most of the query has the assessee number written into its text, but the due-total
        ' subquery refers to @DeductorAssesseeNo, so the query fails without this parameter.
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        cnt1 = 0
        If sqlReaderTPForms.HasRows = True Then
            While sqlReaderTPForms.Read
                ' The sheet always keeps one spare row past the data. Records 1 to 29 fill rows 0
                ' to 28 of the first 30. At the 30th record cnt1 is 29, which reaches RowCount -
                ' 1, so the sheet grows to 31 rows.
                If cnt1 >= Me.sprReport_Sheet1.RowCount - 1 Then Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                Me.sprReport_Sheet1.Cells(cnt1, 0).Text = IIf(IsDBNull(sqlReaderTPForms("Department")) = True, "", sqlReaderTPForms("Department"))
                Me.sprReport_Sheet1.Cells(cnt1, 1).Text = IIf(IsDBNull(sqlReaderTPForms("Designation")) = True, "", sqlReaderTPForms("Designation"))
                Me.sprReport_Sheet1.Cells(cnt1, 2).Text = IIf(IsDBNull(sqlReaderTPForms("EmpID")) = True, "", sqlReaderTPForms("EmpID"))
                Me.sprReport_Sheet1.Cells(cnt1, 3).Text = IIf(IsDBNull(sqlReaderTPForms("FirstName")) = True, "", sqlReaderTPForms("FirstName"))
                ' The full name is built in three steps. A null middle name adds an empty string,
                ' and the next Trim removes the extra space, so the cell shows "First Last".
                Me.sprReport_Sheet1.Cells(cnt1, 3).Text = Trim(Me.sprReport_Sheet1.Cells(cnt1, 3).Text) + Space(1) + IIf(IsDBNull(sqlReaderTPForms("MiddleName")) = True, "", sqlReaderTPForms("MiddleName"))
                Me.sprReport_Sheet1.Cells(cnt1, 3).Text = Trim(Me.sprReport_Sheet1.Cells(cnt1, 3).Text) + Space(1) + IIf(IsDBNull(sqlReaderTPForms("LastName")) = True, "", sqlReaderTPForms("LastName"))
                Me.sprReport_Sheet1.Cells(cnt1, 4).Text = IIf(IsDBNull(sqlReaderTPForms("LoanName")) = True, "", sqlReaderTPForms("LoanName"))
                Me.sprReport_Sheet1.Cells(cnt1, 5).CellType = dtType
                ' A null loan date stores an empty value. A real date is shown as dd-MMM-yy
                ' through the date cell type set just above.
                Me.sprReport_Sheet1.Cells(cnt1, 5).Value = IIf(IsDBNull(sqlReaderTPForms("Loandate")) = True, "", sqlReaderTPForms("Loandate"))
                Me.sprReport_Sheet1.Cells(cnt1, 6).CellType = ntTypeR
                ' Null amounts become 0, so the balance below always has numbers to work with.
                Me.sprReport_Sheet1.Cells(cnt1, 6).Text = IIf(IsDBNull(sqlReaderTPForms("LoanAmount")) = True, 0, sqlReaderTPForms("LoanAmount"))
                Me.sprReport_Sheet1.Cells(cnt1, 7).CellType = ntTypeR
                Me.sprReport_Sheet1.Cells(cnt1, 7).Text = IIf(IsDBNull(sqlReaderTPForms("LoanPrinciple")) = True, 0, sqlReaderTPForms("LoanPrinciple"))
                Me.sprReport_Sheet1.Cells(cnt1, 8).CellType = ntTypeR
                Me.sprReport_Sheet1.Cells(cnt1, 8).Text = IIf(IsDBNull(sqlReaderTPForms("LoanInterest")) = True, 0, sqlReaderTPForms("LoanInterest"))
                Me.sprReport_Sheet1.Cells(cnt1, 9).CellType = ntTypeR
                ' LoanDeducted carries the proportional share from the query. For example,
                ' installments of 1000 and 500 due in the same month give a due total of 1500. A
                ' salary deduction of 1200 for that month is then split 800 and 400.
                Me.sprReport_Sheet1.Cells(cnt1, 9).Text = IIf(IsDBNull(sqlReaderTPForms("LoanDeducted")) = True, 0, sqlReaderTPForms("LoanDeducted"))
                Me.sprReport_Sheet1.Cells(cnt1, 10).CellType = ntTypeR
                ' The balance is worked out from the displayed text, not from the database. For
                ' example, principal 10000 plus interest 1200 minus deducted 4500 gives 6700.
                Me.sprReport_Sheet1.Cells(cnt1, 10).Text = Val(Me.sprReport_Sheet1.Cells(cnt1, 7).Text) + Val(Me.sprReport_Sheet1.Cells(cnt1, 8).Text) - Val(Me.sprReport_Sheet1.Cells(cnt1, 9).Text)
                cnt1 = cnt1 + 1
            End While
        End If
        ' The reader is closed before CustomizeReportStructure runs, because an open reader holds
        ' the shared connection. This runs even when no rows came back, which leaves the 30 blank
        ' rows.
        sqlReaderTPForms.Close()
        Call CustomizeReportStructure()
        Me.Cursor = Cursors.Default
    End Sub

End Class
