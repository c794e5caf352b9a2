Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms.ListViewItem
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the Form3ADBF rows for the current deductor and the financial year in
    ''' cboFinancialYear. It first deletes that deductor's rows for the year, then inserts one row
    ''' per listed employee whose summed EPF for the year is above zero. Each row carries yearly
    ''' totals plus per-month wages, EPF, pension fund, EPFDiff, service days and RefAdv.
    ''' </summary>
    Private Sub LoadDbfDetails()
        ' Each adapter and dataset pair below serves one query. dbfCmd and dbfDs hold the employee
        ' list, and dbfCmd1 and dbfDs1 hold the basic-info rows joined to contribution rows.
        ' dbfCmd3 and dbfds3 hold the earlier year's March salaries, and dbfCmd2 and dbfDs2 hold
        ' the deductor's PF settings. Each adapter created here is replaced just before its Fill
        ' by a new one built with its SQL text and cnTpForms.
        Dim dbfCmd As New SqlDataAdapter
        Dim dbfDs As New DataSet
        Dim dbfDr As DataRow
        Dim dbfCmd1 As New SqlDataAdapter
        Dim dbfDs1 As New DataSet
        Dim strSql1 As String = String.Empty
        ' dbfCmdIns stays Nothing until the delete command is built into it. The inserts never use
        ' it, because each employee gets a fresh command inside the loop.
        Dim dbfCmdIns As SqlCommand
        Dim dbfCmd2 As New SqlDataAdapter
        Dim dbfDs2 As New DataSet
        Dim dbfCmd3 As New SqlDataAdapter
        Dim dbfds3 As New DataSet

        ' StrSql is not declared in this method, so its value outlives the call. Every statement
        ' below assigns it before it is passed to an adapter or command, so any text left in it
        ' from elsewhere has no effect here.
        StrSql = ""

        ' CDate parses the masked text using the current culture. If the text is not a valid date,
        ' this throws before anything is deleted.
        Dim rDate = mskCurrencyPeriodFrom.Text
        ' m feeds only the leaver cut-off, and the period-to text is never parsed in .NET. Because
        ' CDate follows the current culture, the same masked text can give a different date on
        ' another machine. Under a month-first culture "01/04/2023" reads as 4 January 2023, not 1
        ' April 2023, and the cut-off moves with it.
        Dim m = CDate(rDate)

        ' Lists PF-applicable members of this assessee who belong to this deductor. A.DeductorID
        ' sits in the WHERE clause, so any B row with no matching EmployeeInfo row is dropped. The
        ' result is the same as an inner join. Employees are excluded when they have a non-blank
        ' leaving date (null, empty and the blank mask '  /  /    ' all count as blank) earlier
        ' than @LeavingBefore. The name is built with +, so under SQL Server's default
        ' CONCAT_NULL_YIELDS_NULL setting a NULL first, middle or last name makes Name NULL. The
        ' insert then stores "" for that name.
        StrSql = "Select A.FirstName + ' ' + A.MiddleName + ' ' + A.LastName as Name,A.EmployeeID,A.FatherName, B.PFAccountNo,B.PFApplicable" & _
                 " From [EmployeeInfo] A Right Join (Select Distinct PFAccountNo,EmployeeID As EmpID,PFApplicable From [Employee PFVPF Details]" & _
                 " Where DeductorAssesseeNo = @DeductorAssesseeNo And PFApplicable = 1 ) B On A.EmployeeID=B.EmpID  Where A.DeductorID = @DeductorID" & _
                                    " AND Convert(datetime,A.JoinDate,103) <= " & "Convert(datetime,@PeriodTo,103) " & _
                                    " AND A.EmployeeID not IN (select EmployeeID from EmployeeInfo " & _
                                    " where ( LeavingDate is not null AND LeavingDate <> '' AND LeavingDate <> '  /  /    ') " & _
                                    " And Convert(datetime,CASE WHEN LeavingDate <> '' AND LeavingDate <> '  /  /    ' THEN LeavingDate END,103) < " & "@LeavingBefore) Order By A.FirstName"
        ' The JoinDate test converts the stored text with style 103, which is dd/mm/yyyy. With a
        ' period-to of '31/03/2023', an employee whose JoinDate is '15/03/2023' is listed and one
        ' whose JoinDate is '01/04/2023' is not. A JoinDate that style 103 cannot convert raises a
        ' conversion error in SQL Server. That error surfaces at Fill, before anything is deleted.
        dbfCmd = New SqlDataAdapter(StrSql, cnTpForms)
        ' The IDs are passed as strings. SQL Server converts them to the column types when the
        ' query runs.
        dbfCmd.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo.ToString)
        ' DeductorID filters the EmployeeInfo side and DeductorAssesseeNo filters the PF-details
        ' subquery, so an employee is listed only when both match. DISTINCT in the subquery keeps
        ' one row per distinct account number, employee and flag. An employee with two different
        ' PF account numbers is therefore listed twice and handled twice by the loop.
        dbfCmd.SelectCommand.Parameters.AddWithValue("@DeductorID", intDeductorId.ToString)
        ' The raw text of the period-to mask is sent as-is. SQL Server reads it as a dd/mm/yyyy
        ' date.
        dbfCmd.SelectCommand.Parameters.AddWithValue("@PeriodTo", mskCurrncyPeriodTo.Text)
        ' The cut-off for leavers is one calendar month before the period-from date. It is sent
        ' as a date value. For example,
        ' a period-from on the 1st of any month gives a cut-off on the 1st of the month before.
        dbfCmd.SelectCommand.Parameters.AddWithValue("@LeavingBefore", m.AddMonths(-1))
        ' A leaver is excluded only when the leaving date is earlier than the cut-off. With a
        ' period-from read as 1 April 2023 the cut-off is 1 March 2023. Someone who left on
        ' '15/02/2023' is not listed, while someone who left on '10/03/2023' still is.
        dbfDs.Clear()
        ' The loop walks this result as Tables(0) of dbfDs and reads Name, EmployeeID and
        ' PFAccountNo from each row.
        dbfCmd.Fill(dbfDs, "EmpDbfDetails")


        ' Every basic-info row of the assessee for the year is kept, even one with no contribution
        ' row. In that case all q columns are DBNull, and Sum() ignores them. Both p and q have an
        ' EmployeeID column. When the adapter fills a DataTable with a duplicate name, it renames
        ' the second one (EmployeeID1). So every "EmployeeID = ..." filter below matches the
        ' basic-info EmployeeID.
        strSql1 = "select p.*,q.* from AnnualReturn2BasicInfo as P Left Join (select * from [Annual Return Contribution Info] where AssesseeNo = @AssesseeNo" & _
                    " And FY = @FY )as q on p.EmployeeID = q.EmployeeID where p.AssesseeNo = @AssesseeNo" & _
                    " And p.FinancialYear = @FY "
        ' @AssesseeNo and @FY each appear twice in the text, once in the contribution subquery and
        ' once in the outer WHERE. A named SqlClient parameter is substituted wherever its name
        ' occurs, so one AddWithValue per name covers both places. Contribution rows are matched
        ' on FY and basic-info rows on FinancialYear, so both columns must hold the same
        ' four-character year text for a row to be found.
        dbfCmd1 = New SqlDataAdapter(strSql1, cnTpForms)
        dbfCmd1.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo.ToString)
        ' FY is the first four characters of the financial-year text. The same expression is used
        ' for the delete and for every insert, so a rerun removes exactly the rows the previous
        ' run wrote.
        dbfCmd1.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        dbfDs1.Clear()
        ' Every Compute and Select inside the loop reads this table as Tables(0) of dbfDs1. The
        ' columns they name are AmountOfWages, EPF, PensionFund, EPFDiff, NoofServiceDays, RefAdv
        ' and ContributionMonth, and each must arrive through p.* or q.*. A missing one makes
        ' Compute or Select throw inside the loop, which rolls back the delete as well.
        dbfCmd1.Fill(dbfDs1, "SalInfo")
        StrSql = ""

        ' Reads the March salary rows of the year before the selected one. A selected FY of N is
        ' queried as N − 1.
        StrSql = "Select EmployeeID,Wages,PF,SalMonth From [Monthly Salary Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And SalMonth = 'MAR' Order by MonthID"
        ' For example, a financial-year text starting with "2023" sends FY "2022". The rows read
        ' are then the MAR rows stored under 2022, sorted by MonthID and kept as Tables(0) of
        ' dbfds3.
        dbfCmd3 = New SqlDataAdapter(StrSql, cnTpForms)
        ' This parameter gets intDeductorAssesseeNo itself rather than its string form, so
        ' AddWithValue infers the SQL type from the variable's .NET type. The other queries send
        ' the same number as text and leave the conversion to the server.
        dbfCmd3.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        ' CInt throws if the first four characters of the financial-year text are not digits.
        dbfCmd3.SelectCommand.Parameters.AddWithValue("@FY", (CInt(Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)) - 1).ToString)
        dbfds3.Clear()
        dbfCmd3.Fill(dbfds3, "ContributionDetails")
        StrSql = ""

        ' The deductor's PF settings are read once. Only the first row is used for every employee.
        StrSql = "select * from [Deductor PF Details] where DeductorAssesseeNo = @DeductorAssesseeNo"
        ' The insert reads only CodeNo, PFEXTN and PFVOLPEN, and only from Rows(0). The query has
        ' no ORDER BY, so if one assessee number has several settings rows, the row used is
        ' whichever the server returns first.
        dbfCmd2 = New SqlDataAdapter(StrSql, cnTpForms)
        dbfCmd2.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo.ToString)
        dbfDs2.Clear()
        ' A query with no matching rows still gives a DeductorPFdetails table with its columns and
        ' zero rows, so the method does not stop here. A missing settings row fails later, at
        ' Rows(0), after the delete has run inside the transaction.
        dbfCmd2.Fill(dbfDs2, "DeductorPFdetails")

        StrSql = ""

        ' Deleting first means each run replaces the year's rows instead of adding duplicates.
        ' This runs outside the Try. A failure here, or in any of the fills above, goes to the
        ' caller with nothing inserted. ExecuteNonQuery needs cnTpForms to be already open. Fill
        ' opens and closes a closed connection by itself, but ExecuteNonQuery throws
        ' InvalidOperationException on a closed one.
        StrSql = "Delete from Form3ADBF where DeductorAssesseeNo = @DeductorAssesseeNo AND FY = @FY"
        ' BeginTransaction also throws InvalidOperationException on a closed connection, so a
        ' closed cnTpForms stops the method at this line, before any command runs. While dbfTran
        ' is pending, SqlClient refuses to run any command on cnTpForms that has not been given
        ' this transaction. This is why the delete and every insert command are built with
        ' dbfTran.
        Dim dbfTran As SqlTransaction = cnTpForms.BeginTransaction()
        dbfCmdIns = New SqlCommand(StrSql, cnTpForms, dbfTran)
        ' The delete keys on the same two values that every insert writes: DeductorAssesseeNo and
        ' the four-character FY. It removes the rows of every employee of this assessee for the
        ' year, including employees who no longer qualify and so get no new row.
        dbfCmdIns.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo.ToString)
        ' The year text is read from cboFinancialYear separately for each query, the delete and
        ' every insert. The reads agree because nothing in this method changes the combo between
        ' them.
        dbfCmdIns.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        Try
            ' The count of deleted rows that ExecuteNonQuery returns is ignored. A first run for a
            ' year deletes nothing and carries on to the inserts as usual.
            dbfCmdIns.ExecuteNonQuery()
        Catch
            ' Rolling back ends the pending transaction, so cnTpForms can again run commands that
            ' have no transaction. Throw with no operand then passes the same exception, with its
            ' stack trace intact, to the caller.
            dbfTran.Rollback()
            Throw
        End Try

        ' The delete and the inserts share one transaction. If any employee's insert throws,
        ' the delete and all rows written so far are rolled back, and the Catch ends the whole
        ' loop.
        Try
            ' Employees are processed in the order of the first query, which is by first name.
            For iEmp As Integer = 0 To dbfDs.Tables(0).Rows.Count - 1
                ' For the test below, take an employee whose SalInfo rows hold EPF 1800 for APR
                ' and 1800 for MAY. That sum is 3600, so the employee gets a row. An employee
                ' whose rows hold only 0 or NULL EPF sums to 0 and is skipped, although the delete
                ' has already removed any row from an earlier run.
                dbfDr = dbfDs.Tables(0).Rows(iEmp)
                ' Only members with a positive EPF total for the year get a row. Compute returns
                ' DBNull when no SalInfo row matches the employee, and that is treated as 0, so
                ' such employees are skipped. IIf evaluates both branches, so each Compute here
                ' and below runs twice.
                If IIf(IsDBNull(dbfDs1.Tables(0).Compute("Sum(EPF)", "EmployeeID = '" & dbfDr("EmployeeID") & "'")), 0, dbfDs1.Tables(0).Compute("Sum(EPF)", "EmployeeID = '" & dbfDr("EmployeeID") & "'")) > 0 Then
                    ' The statement names 92 columns: 14 identity and yearly-total columns, then
                    ' six groups of 13 slots (WAGE, EE, PF, ER, BS and REFUND). Each group lists
                    ' April first, runs through January to March, and closes with its 13th slot.
                    ' The text is the same on every pass, and only the parameter values differ per
                    ' employee.
                    StrSql = "insert into Form3ADBF(DeductorAssesseeNo,FY,EmployeeID,EST_CODE,EST_EXTN,EMP_NO,EMP_NAME,VOL_PEN,TOTWAGES,TOTEE,PFT,TOTER,BST,TOTREF,WAGE4,WAGE5,WAGE6,WAGE7,WAGE8,WAGE9,WAGE10,WAGE11,WAGE12,WAGE1, " & _
                             " WAGE2, WAGE3, WAGE13, APREE, MAYEE, JUNEE, JULEE, AUGEE, SEPEE, OCTEE, NOVEE, DECEE, JANEE, FEBEE, MAREE, OTHEE, PF4, PF5, PF6, PF7, PF8, PF9, PF10, PF11, PF12, PF1, PF2, PF3, " & _
                             "PF13, APRER, MAYER, JUNER, JULER, AUGER, SEPER, OCTER, NOVER, DECER, JANER, FEBER, MARER, OTHER, BS4, BS5, BS6, BS7, BS8, BS9, BS10, BS11, BS12, BS1, BS2, BS3, BS13, REFUND4, REFUND5, " & _
                             "REFUND6, REFUND7, REFUND8, REFUND9, REFUND10, REFUND11, REFUND12,REFUND1,REFUND2,REFUND3,REFUND13) Values(@DeductorAssesseeNo,@FY,@EmployeeID,@EST_CODE,@EST_EXTN,@EMP_NO,@EMP_NAME,@VOL_PEN,@TOTWAGES,@TOTEE,@PFT,@TOTER,@BST,@TOTREF,@WAGE4,@WAGE5,@WAGE6,@WAGE7,@WAGE8,@WAGE9,@WAGE10,@WAGE11,@WAGE12,@WAGE1, @WAGE2,@WAGE3,@WAGE13,@APREE,@MAYEE,@JUNEE,@JULEE,@AUGEE,@SEPEE,@OCTEE,@NOVEE,@DECEE,@JANEE,@FEBEE,@MAREE,@OTHEE,@PF4,@PF5,@PF6,@PF7,@PF8,@PF9,@PF10,@PF11,@PF12,@PF1,@PF2,@PF3,@PF13,@APRER,@MAYER,@JUNER,@JULER, " & _
                             "@AUGER,@SEPER,@OCTER,@NOVER,@DECER,@JANER,@FEBER,@MARER,@OTHER,@BS4,@BS5,@BS6,@BS7,@BS8,@BS9,@BS10,@BS11,@BS12,@BS1,@BS2,@BS3,@BS13,@REFUND4,@REFUND5,@REFUND6,@REFUND7,@REFUND8,@REFUND9,@REFUND10,@REFUND11, " & _
                             "@REFUND12,@REFUND1,@REFUND2,@REFUND3,@REFUND13)"
                    ' The command is created on cnTpForms with dbfTran, so each insert joins the
                    ' transaction that holds the delete. None of the inserts is committed before
                    ' the Commit after the loop.
                    Dim dbfCmdnsert As New SqlCommand(StrSql, cnTpForms, dbfTran)
                    ' SqlClient matches parameters by name. The order of the Add calls does not
                    ' have to follow the column list, but every @name in the statement must be
                    ' added exactly once. Otherwise the insert fails.
                    dbfCmdnsert.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo.ToString
                    ' An NVarChar parameter with no size set is sized from its value. Here that is
                    ' at most four characters, because Left returns no more than four.
                    dbfCmdnsert.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    ' The first query matched A.EmployeeID to B.EmpID with an equality join, which
                    ' never matches NULL. So EmployeeID in these rows is not DBNull, and the row's
                    ' own value is what gets sent.
                    dbfCmdnsert.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = IIf(IsDBNull(dbfDr("EmployeeID")) = True, "", dbfDr("EmployeeID"))
                    ' Only the last five characters of CodeNo are kept and converted to a number.
                    ' For example, "XY0012345" gives 12345, and a code shorter than five
                    ' characters is used whole. A NULL CodeNo becomes 0. If those characters are
                    ' not numeric, CDec throws. The Catch then stops all remaining employees. If
                    ' Deductor PF Details has no row for this assessee, Rows(0) throws here as
                    ' well.
                    dbfCmdnsert.Parameters.Add("@EST_CODE", SqlDbType.Decimal).Value = CDec(Microsoft.VisualBasic.Right(CStr(IIf(IsDBNull(dbfDs2.Tables(0).Rows(0)("CodeNo")) = True, 0, dbfDs2.Tables(0).Rows(0)("CodeNo"))), 5))
                    ' The deductor-level extension and voluntary-pension values are the same on
                    ' every employee's row. NULL becomes an empty string.
                    dbfCmdnsert.Parameters.Add("@EST_EXTN", SqlDbType.Char).Value = IIf(IsDBNull(dbfDs2.Tables(0).Rows(0)("PFEXTN")) = True, "", dbfDs2.Tables(0).Rows(0)("PFEXTN"))
                    ' A NULL PF account number is written as 0. A value that cannot convert to
                    ' decimal fails at ExecuteNonQuery, not here.
                    dbfCmdnsert.Parameters.Add("@EMP_NO", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDr("PFAccountNo")) = True, 0, dbfDr("PFAccountNo"))
                    ' Name joins its parts with single spaces, so an empty middle name leaves two
                    ' spaces together. A first name "A", middle name "" and last name "B" give "A
                    ' B". The Char parameter has no size set and is sized from the value.
                    dbfCmdnsert.Parameters.Add("@EMP_NAME", SqlDbType.Char).Value = IIf(IsDBNull(dbfDr("Name")) = True, "", dbfDr("Name"))
                    ' EST_EXTN, VOL_PEN and EST_CODE all come from one settings row, so the three
                    ' always agree with each other on every row written in the run.
                    dbfCmdnsert.Parameters.Add("@VOL_PEN", SqlDbType.Char).Value = IIf(IsDBNull(dbfDs2.Tables(0).Rows(0)("PFVOLPEN")) = True, "", dbfDs2.Tables(0).Rows(0)("PFVOLPEN"))
                    ' The yearly totals sum every SalInfo row of the employee. If one month
                    ' appears twice, both rows are counted here. Each month column below takes
                    ' only the first matching row, so the twelve month values may not add up to
                    ' the total.
                    dbfCmdnsert.Parameters.Add("@TOTWAGES", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Compute("Sum(AmountOfWages)", "EmployeeID = '" & dbfDr("EmployeeID") & "'")), 0, dbfDs1.Tables(0).Compute("Sum(AmountOfWages)", "EmployeeID = '" & dbfDr("EmployeeID") & "'"))
                    ' TOTEE repeats the Sum(EPF) that admitted the employee, and that sum had to
                    ' be above zero, so TOTEE is positive on every inserted row. In the
                    ' 1800-plus-1800 example, both the test and TOTEE see 3600.
                    dbfCmdnsert.Parameters.Add("@TOTEE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Compute("Sum(EPF)", "EmployeeID = '" & dbfDr("EmployeeID") & "'")), 0, dbfDs1.Tables(0).Compute("Sum(EPF)", "EmployeeID = '" & dbfDr("EmployeeID") & "'"))
                    ' Sum skips NULL PensionFund values, so 1250 in APR, 1250 in MAY and NULL in
                    ' JUN give PFT 2500. Compute returns DBNull, and 0 is written, only when every
                    ' matching value is NULL or no row matches.
                    dbfCmdnsert.Parameters.Add("@PFT", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Compute("Sum(PensionFund)", "EmployeeID = '" & dbfDr("EmployeeID") & "'")), 0, dbfDs1.Tables(0).Compute("Sum(PensionFund)", "EmployeeID = '" & dbfDr("EmployeeID") & "'"))
                    ' TOTER is the sum of EPFDiff, and the monthly ER columns below read the same
                    ' column.
                    dbfCmdnsert.Parameters.Add("@TOTER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Compute("Sum(EPFDiff)", "EmployeeID = '" & dbfDr("EmployeeID") & "'")), 0, dbfDs1.Tables(0).Compute("Sum(EPFDiff)", "EmployeeID = '" & dbfDr("EmployeeID") & "'"))
                    ' BST is the total of NoofServiceDays across the year.
                    dbfCmdnsert.Parameters.Add("@BST", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Compute("Sum(NoofServiceDays)", "EmployeeID = '" & dbfDr("EmployeeID") & "'")), 0, dbfDs1.Tables(0).Compute("Sum(NoofServiceDays)", "EmployeeID = '" & dbfDr("EmployeeID") & "'"))
                    ' TOTREF follows the same rule. For example, a single RefAdv of 5000 in OCT
                    ' with NULL elsewhere gives TOTREF 5000.
                    dbfCmdnsert.Parameters.Add("@TOTREF", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Compute("Sum(RefAdv)", "EmployeeID = '" & dbfDr("EmployeeID") & "'")), 0, dbfDs1.Tables(0).Compute("Sum(RefAdv)", "EmployeeID = '" & dbfDr("EmployeeID") & "'"))
                    ' The month number in each column name is the calendar month: 4 to 12 hold
                    ' April to December and 1 to 3 hold January to March. This follows the
                    ' April-to-March order of the insert's column list. A month with no row for
                    ' the employee gets 0, and so does a month whose value is NULL.
                    ' DataTable.Select compares strings case-insensitively by default, so a
                    ' lower-case month name would also match.
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'").Length > 0 Then
                        ' Row (0) is the first matching row in table order. Any further row for
                        ' the same month is ignored for this column.
                        dbfCmdnsert.Parameters.Add("@WAGE4", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("AmountOfWages"))
                    Else
                        ' The literal 0 here is an Integer, while the Then branch above falls back
                        ' to the Double 0.0. Both become the same decimal zero once the Decimal
                        ' parameter is sent.
                        dbfCmdnsert.Parameters.Add("@WAGE4", SqlDbType.Decimal).Value = 0
                    End If
                    ' Take two APR rows with wages 10000 and 2000 and one MAY row with 12000.
                    ' WAGE4 is 10000, WAGE5 is 12000 and TOTWAGES is 24000, so WAGE4 plus WAGE5
                    ' falls 2000 short of the total.
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'").Length > 0 Then
                        ' Each month block filters the whole table up to three times: once for the
                        ' Length test and twice more because IIf evaluates both the DBNull check
                        ' and the value. Across all 72 month blocks, the work per employee grows
                        ' with the row count of SalInfo.
                        dbfCmdnsert.Parameters.Add("@WAGE5", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("AmountOfWages"))
                    Else
                        dbfCmdnsert.Parameters.Add("@WAGE5", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@WAGE6", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("AmountOfWages"))
                    Else
                        ' If an employee has rows only from OCT onward, the Else path runs for APR
                        ' to SEP. WAGE4 to WAGE9 are then 0, while WAGE10 onward carry the wage
                        ' values.
                        dbfCmdnsert.Parameters.Add("@WAGE6", SqlDbType.Decimal).Value = 0
                    End If
                    ' Months match as whole three-letter codes with '=', not as a pattern. A
                    ' stored value such as 'JULY' matches nothing, so WAGE7 falls back to 0, while
                    ' the yearly totals still include that row.
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@WAGE7", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("AmountOfWages"))
                    Else
                        dbfCmdnsert.Parameters.Add("@WAGE7", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@WAGE8", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("AmountOfWages"))
                    Else
                        dbfCmdnsert.Parameters.Add("@WAGE8", SqlDbType.Decimal).Value = 0
                    End If
                    ' The SalInfo query has no ORDER BY. When an employee has two SEP rows, the
                    ' one that reaches WAGE9 is whichever the server returned first.
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@WAGE9", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("AmountOfWages"))
                    Else
                        dbfCmdnsert.Parameters.Add("@WAGE9", SqlDbType.Decimal).Value = 0
                    End If
                    ' All six groups use the same filter and take row (0) of the same unchanged
                    ' table. So WAGE10, OCTEE, PF10, OCTER, BS10 and REFUND10 always come from one
                    ' and the same OCT row.
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@WAGE10", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("AmountOfWages"))
                    Else
                        dbfCmdnsert.Parameters.Add("@WAGE10", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@WAGE11", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("AmountOfWages"))
                    Else
                        dbfCmdnsert.Parameters.Add("@WAGE11", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@WAGE12", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("AmountOfWages"))
                    Else
                        dbfCmdnsert.Parameters.Add("@WAGE12", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@WAGE1", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("AmountOfWages"))
                    Else
                        dbfCmdnsert.Parameters.Add("@WAGE1", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@WAGE2", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("AmountOfWages"))
                    Else
                        dbfCmdnsert.Parameters.Add("@WAGE2", SqlDbType.Decimal).Value = 0
                    End If
                    ' March is the last month of the year and fills WAGE3, not WAGE12.
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@WAGE3", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("AmountOfWages")), 0.0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("AmountOfWages"))
                    Else
                        dbfCmdnsert.Parameters.Add("@WAGE3", SqlDbType.Decimal).Value = 0
                    End If
                    ' The 13th slot of each group is always written as 0. This applies to WAGE13,
                    ' OTHEE, PF13, OTHER, BS13 and REFUND13. No SalInfo month maps to it.
                    dbfCmdnsert.Parameters.Add("@WAGE13", SqlDbType.Decimal).Value = 0
                    ' The EE columns take the EPF value per month. Their months map the same way
                    ' as the WAGE columns: APR to MAR.
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'").Length > 0 Then
                        ' APREE reads EPF from the same first APR row that gave WAGE4. For a row
                        ' with wages 15000 and EPF 1800, WAGE4 is 15000 and APREE is 1800.
                        dbfCmdnsert.Parameters.Add("@APREE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@APREE", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@MAYEE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@MAYEE", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@JUNEE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@JUNEE", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@JULEE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@JULEE", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@AUGEE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@AUGEE", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@SEPEE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@SEPEE", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@OCTEE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@OCTEE", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@NOVEE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@NOVEE", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@DECEE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@DECEE", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@JANEE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@JANEE", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@FEBEE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@FEBEE", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'").Length > 0 Then
                        ' APREE through MAREE add up to TOTEE only when each month appears at most
                        ' once for the employee. Twelve single rows of EPF 1800 give 1800 in every
                        ' EE slot and 21600 in TOTEE, with OTHEE still 0.
                        dbfCmdnsert.Parameters.Add("@MAREE", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("EPF")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("EPF"))
                    Else
                        dbfCmdnsert.Parameters.Add("@MAREE", SqlDbType.Decimal).Value = 0
                    End If
                    ' OTHEE has no source month and is always 0.
                    dbfCmdnsert.Parameters.Add("@OTHEE", SqlDbType.Decimal).Value = 0
                    ' PF4 to PF3 hold PensionFund per month, numbered by calendar month like WAGE4
                    ' to WAGE3.
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'").Length > 0 Then
                        ' PF4 takes PensionFund from the first APR row, so an employee with
                        ' PensionFund 1250 in APR gets PF4 1250. An employee with no APR row gets
                        ' PF4 0, even when PFT is positive from other months.
                        dbfCmdnsert.Parameters.Add("@PF4", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF4", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@PF5", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF5", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@PF6", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF6", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@PF7", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF7", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@PF8", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF8", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@PF9", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF9", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@PF10", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF10", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@PF11", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF11", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@PF12", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF12", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@PF1", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF1", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@PF2", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF2", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'").Length > 0 Then
                        ' With PensionFund 1250 in each of the twelve months, PF4 through PF3 are
                        ' each 1250 and PFT is 15000, while PF13 stays 0.
                        dbfCmdnsert.Parameters.Add("@PF3", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("PensionFund")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("PensionFund"))
                    Else
                        dbfCmdnsert.Parameters.Add("@PF3", SqlDbType.Decimal).Value = 0
                    End If
                    ' PF13 is always 0.
                    dbfCmdnsert.Parameters.Add("@PF13", SqlDbType.Decimal).Value = 0
                    ' The ER columns take EPFDiff per month. They match the yearly TOTER sum
                    ' above.
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'").Length > 0 Then
                        ' An APR row with EPFDiff 550 gives APRER 550. That same 550 is part of
                        ' the Sum(EPFDiff) written to TOTER.
                        dbfCmdnsert.Parameters.Add("@APRER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@APRER", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@MAYER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@MAYER", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@JUNER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@JUNER", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@JULER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@JULER", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@AUGER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@AUGER", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@SEPER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@SEPER", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@OCTER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@OCTER", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@NOVER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@NOVER", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@DECER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@DECER", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@JANER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@JANER", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@FEBER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@FEBER", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'").Length > 0 Then
                        ' ER values pass through from EPFDiff as they are. A negative EPFDiff
                        ' would be written as a negative MARER, and only NULL or a missing month
                        ' is replaced by 0.
                        dbfCmdnsert.Parameters.Add("@MARER", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("EPFDiff")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("EPFDiff"))
                    Else
                        dbfCmdnsert.Parameters.Add("@MARER", SqlDbType.Decimal).Value = 0
                    End If
                    ' OTHER is always 0, like the other 13th-slot columns.
                    dbfCmdnsert.Parameters.Add("@OTHER", SqlDbType.Decimal).Value = 0
                    ' BS4 to BS3 hold NoofServiceDays per month. These are summed into BST above.
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'").Length > 0 Then
                        ' NoofServiceDays also passes through as it is. An APR row with 30 days
                        ' gives BS4 30, and a row whose days are NULL gives 0.
                        dbfCmdnsert.Parameters.Add("@BS4", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS4", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@BS5", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS5", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@BS6", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS6", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@BS7", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS7", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@BS8", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS8", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@BS9", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS9", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@BS10", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS10", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@BS11", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS11", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@BS12", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS12", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@BS1", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS1", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@BS2", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS2", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'").Length > 0 Then
                        ' With 30 days in each of the twelve months, BS4 through BS3 are each 30
                        ' and BST is 360, while BS13 stays 0.
                        dbfCmdnsert.Parameters.Add("@BS3", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("NoofServiceDays")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("NoofServiceDays"))
                    Else
                        dbfCmdnsert.Parameters.Add("@BS3", SqlDbType.Decimal).Value = 0
                    End If
                    ' BS13 is always 0.
                    dbfCmdnsert.Parameters.Add("@BS13", SqlDbType.Decimal).Value = 0
                    ' REFUND4 to REFUND3 hold RefAdv per month. These are summed into TOTREF
                    ' above.
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'").Length > 0 Then
                        ' REFUND4 takes RefAdv from the first APR row. With a single RefAdv of
                        ' 5000 in OCT and none elsewhere, only REFUND10 is 5000 and REFUND4 is 0.
                        dbfCmdnsert.Parameters.Add("@REFUND4", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'APR'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND4", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@REFUND5", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAY'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND5", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@REFUND6", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUN'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND6", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@REFUND7", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JUL'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND7", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@REFUND8", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'AUG'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND8", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@REFUND9", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'SEP'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND9", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@REFUND10", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'OCT'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND10", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@REFUND11", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'NOV'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND11", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@REFUND12", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'DEC'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND12", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@REFUND1", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'JAN'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND1", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'").Length > 0 Then
                        dbfCmdnsert.Parameters.Add("@REFUND2", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'FEB'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND2", SqlDbType.Decimal).Value = 0
                    End If
                    If dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'").Length > 0 Then
                        ' Once REFUND13 is added after this block, the command holds all 92
                        ' parameters that the statement names, one per column.
                        dbfCmdnsert.Parameters.Add("@REFUND3", SqlDbType.Decimal).Value = IIf(IsDBNull(dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("RefAdv")), 0, dbfDs1.Tables(0).Select("EmployeeID = '" & dbfDr("EmployeeID") & "' And ContributionMonth = 'MAR'")(0)("RefAdv"))
                    Else
                        dbfCmdnsert.Parameters.Add("@REFUND3", SqlDbType.Decimal).Value = 0
                    End If
                    ' REFUND13 is always 0.
                    dbfCmdnsert.Parameters.Add("@REFUND13", SqlDbType.Decimal).Value = 0
                    ' A new command is built for each employee, because every parameter is added
                    ' to a fresh collection. Reusing one command would add each name twice.
                    dbfCmdnsert.ExecuteNonQuery()
                End If
            Next
            ' Commit runs even when no employee passed the EPF test, for example when the employee
            ' list is empty or every EPF sum is 0. The delete is then committed on its own, and
            ' Form3ADBF keeps no rows for this assessee and year.
            dbfTran.Commit()
        Catch ex As Exception
            ' The full exception text is shown, and the method then returns normally. The caller
            ' cannot tell that the export stopped partway, and Form3ADBF keeps the rows it had
            ' before this run.
            dbfTran.Rollback()
            ' MsgBox waits until the user closes it, and the method returns only after that.
            ' ex.ToString shows the exception type, message and stack trace, not just the message.
            MsgBox(ex.ToString)
        End Try

    End Sub

End Class
