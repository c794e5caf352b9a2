' Loads the current deductor's employees into the TDS sheet for the financial year chosen in
' cboFinancialYear. The list is narrowed by the organisation-level ERUA setting and by the branch,
' department, class and working-location combos. Each employee is left-joined to any saved TDS
' computation for that year. Where none is saved, an estimated tax is worked out from the
' employee's row in dsPAYScale with the new-regime or old-regime calculator, and the months it
' covers are derived from the join date. The query text, command and reader are shared fields on
' TPFormMain, and the sheet rows whose tax came from a pay scale are left in
' EmpForThoseTaxComputedFromPayScale.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Exception
Imports System.Math
Imports System.Windows.Forms.Application
Imports System.Data.Odbc
Imports CrystalDecisions
Partial Public Class frmTDSEntryForPayrollOnly
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole sheet on each call. Errors are logged rather than thrown, so after a
    ''' failure the caller may see a partly filled sheet instead of an exception.
    ''' </summary>
    Private Sub LoadEmployeeAndTheirTDSDetails()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim i As Integer = 0
            Dim da As SqlDataAdapter = New SqlDataAdapter
            Dim ds As DataSet = New DataSet
            Dim BlnComputeTax As Boolean
            Dim BlackData As Boolean
            Dim strFullName As String
            Dim dtJoinDate As Date
            Dim strleavingdate As String

            ' ReDim without Preserve resets both shared arrays to two zeroed elements, indices 0
            ' and 1, before loading.
            ReDim TPFormMain.dblActualTDS(1)
            ReDim TPFormMain.dblTDSDeducted(1)

            'First Initialise required Arraylist
            EmpForThoseTaxComputedFromPayScale = New ArrayList
            ' The row-index list is rebuilt from scratch, so indices from an earlier load never
            ' point at rows of the new sheet.
            EmpForThoseTaxComputedFromPayScale.Clear()
            'Now start processing for checking all employee specific date

            Me.sprEmployeeTDSSheet_Sheet1.RowCount = 0
            ' Dropping to zero rows first discards every cell from the previous load. Ten rows are
            ' then only a starting size, which the read loop grows as needed.
            Me.sprEmployeeTDSSheet_Sheet1.RowCount = 10

            ' The year text must start with the four-digit start year, e.g. "2023-2024" gives 1
            ' April 2023. This date is the reference for the senior-citizen check.
            Dim dtFinYearStartDate As Date = DateValue("01/04/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))

            ' The LEFT OUTER JOIN keeps employees with no saved computation for the year, and
            ' their B columns come back as DBNull. Right(A.JoinDate,4) is compared as text with
            ' the start year, so for FY "2023-2024" a JoinDate ending "2022" or "2023" passes and
            ' one ending "2024" does not.
            TPFormMain.StrSql = "Select A.* ,B.* " & _
                                        "From [EmployeeInfo] A LEFT OUTER JOIN  " & _
                                        "(Select EmployeeID AS TDSID,IsOptForNewTaxSlabUnderSec115BAC,EstimateTDSType,EstimatesTDSMonth,EstimatedTDSValue,YtoDTDSValue,YtoDTDSType, FY,TDSToPay,GrossSalary,ExempUs10,DedUs80,OtherDeduction,Dedus16iii,ReliefUs89,LossFromHPandOtherIncome, Valueofperquisites,ProfitinLieu,EntAll,TAX,Surcharge,EC " & _
                                        "From [Employee TDS Computation Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & "  And  FY=@FY) B " & _
                                        "On A.EmployeeID=B.TDSID " & _
                                        "Where  A.JoinDate Is Not Null  And A.JoinDate <> '' And A.DeductorId=" & TPFormMain.intDeductorId.ToString & " And Right(A.JoinDate,4)<=@FY"

            ' Show_R keeps rows where ERUA is 1 or NULL, and Show_U keeps only ERUA = 0. Any other
            ' setting adds no ERUA condition.
            Select Case frmOrganisationIndex.varRUSDA
                Case frmOrganisationIndex.RUSDA.Show_R
                    TPFormMain.StrSql = TPFormMain.StrSql & " And (A.ERUA=1 Or A.ERUA Is Null)"
                Case frmOrganisationIndex.RUSDA.Show_U
                    TPFormMain.StrSql = TPFormMain.StrSql & " And A.ERUA=0"
            End Select

            ' Index -1 or 0 means no specific branch is chosen. Users other than ADMIN are then
            ' limited to their permitted branches, unless the office-type combo is at index 2, in
            ' which case no branch condition is added.
            Select Case cboBranch.SelectedIndex
                Case -1, 0
                    If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                        TPFormMain.StrSql = TPFormMain.StrSql & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                    Else
                        TPFormMain.StrSql = TPFormMain.StrSql
                    End If
                Case Else
                    TPFormMain.StrSql = TPFormMain.StrSql & " And Upper(A.Branch)=@Branch"
            End Select

            ' Department, class and working location follow the same pattern: index -1 or 0 adds
            ' nothing, and any other index adds a case-insensitive match by upper-casing both the
            ' column and the combo text.
            Select Case cboDepartment.SelectedIndex
                Case -1, 0
                    TPFormMain.StrSql = TPFormMain.StrSql
                Case Else
                    TPFormMain.StrSql = TPFormMain.StrSql & " And Upper(A.Department)=@Department"
            End Select

            Select Case cboClass.SelectedIndex
                Case -1, 0
                    TPFormMain.StrSql = TPFormMain.StrSql
                Case Else
                    TPFormMain.StrSql = TPFormMain.StrSql & " And Upper(A.Class)=@Class"
            End Select

            Select Case cboWorkingAT.SelectedIndex
                Case -1, 0
                    TPFormMain.StrSql = TPFormMain.StrSql
                Case Else
                    TPFormMain.StrSql = TPFormMain.StrSql & " And Upper(A.WorkingAt)=@WorkingAt"
            End Select
            TPFormMain.StrSql = TPFormMain.StrSql & " Order By A.FirstName"
            TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
            ' All six parameters are added every time, whether or not the filters above put their
            ' names into the query text. Only the start year, the first four characters, is bound
            ' to @FY.
            TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(TPFormMain.strLoginUserName))
            TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
            TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Class", UCase(cboClass.Text))
            TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@WorkingAt", UCase(cboWorkingAT.Text))
            ' A timeout of zero lets the command wait without limit.
            TPFormMain.sqlCmdTPForms.CommandTimeout = 0
            TPFormMain.sqlReaderTPForms = TPFormMain.sqlCmdTPForms.ExecuteReader
            ' The new-regime flag is set again for every kept row below, so its starting value
            ' only matters before the first read.
            strleavingdate = "" : Dim intIsOptForNewTaxSlabUnderSec115BAC As Integer = 0
            'Load Employee Field List
            If TPFormMain.sqlReaderTPForms.HasRows = True Then
                i = 0
                Do While TPFormMain.sqlReaderTPForms.Read
                    ' Growing the sheet whenever the write index reaches the last row keeps one
                    ' spare row ahead. The surplus is trimmed after the loop.
                    If i >= Me.sprEmployeeTDSSheet_Sheet1.RowCount - 1 Then
                        Me.sprEmployeeTDSSheet_Sheet1.RowCount = Me.sprEmployeeTDSSheet_Sheet1.RowCount + 1
                    End If
                    ' A missing leaving date becomes an empty string, which IsDate rejects, so
                    ' employees still in service always pass the next test.
                    strleavingdate = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("LeavingDate")) = True, "", TPFormMain.sqlReaderTPForms("LeavingDate"))
                    ' Employees who left on or before dtYearStartDate are skipped without using a
                    ' sheet row, because i advances only for kept rows.
                    If IsDate(strleavingdate) = False OrElse DateValue(strleavingdate) > dtYearStartDate Then
                        ' Name parts are joined with single spaces even when empty, so a missing
                        ' middle name leaves two spaces in the shown name.
                        strFullName = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("FirstName")) = True, "", TPFormMain.sqlReaderTPForms("FirstName"))
                        strFullName = strFullName + " " + IIf(IsDBNull(TPFormMain.sqlReaderTPForms("MiddleName")) = True, "", TPFormMain.sqlReaderTPForms("MiddleName"))
                        strFullName = strFullName + " " + IIf(IsDBNull(TPFormMain.sqlReaderTPForms("LastName")) = True, "", TPFormMain.sqlReaderTPForms("LastName"))

                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EmployeeId).Text = TPFormMain.sqlReaderTPForms("EmployeeID")
                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EmployeeName).Text = strFullName
                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EmpID).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("EmpID")) = True, "", TPFormMain.sqlReaderTPForms("EmpID"))
                        ' The saved month count and estimated TDS default to 0 when there is no
                        ' computation row. The pay-scale path below may overwrite both.
                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstMonth).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("EstimatesTDSMonth")) = True, 0, TPFormMain.sqlReaderTPForms("EstimatesTDSMonth"))
                        ' A NULL flag becomes an empty string, which Val turns into 0, so such
                        ' employees are treated as old regime. The local copy decides which tax
                        ' calculator is used further down.
                        If Val(sqlReaderTPForms("IsOptForNewTaxSlabUnderSec115BAC").ToString) = 1 Then
                            Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.IsOptForNewTaxSlabUnderSec115BAC).Value = True
                            intIsOptForNewTaxSlabUnderSec115BAC = 1
                        Else
                            Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.IsOptForNewTaxSlabUnderSec115BAC).Value = False
                            intIsOptForNewTaxSlabUnderSec115BAC = 0
                        End If
                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstTDS).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("EstimatedTDSValue")) = True, 0, TPFormMain.sqlReaderTPForms("EstimatedTDSValue"))
                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.PANNo).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PAN")) = True, "", TPFormMain.sqlReaderTPForms("PAN"))
                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.DOB).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("DOB")) = True, "", TPFormMain.sqlReaderTPForms("DOB"))
                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.Sex).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Sex")) = True, "", TPFormMain.sqlReaderTPForms("Sex"))
                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.ZoneName).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("City")) = True, "", TPFormMain.sqlReaderTPForms("City"))
                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.AssesseeNo).Text = TPFormMain.sqlReaderTPForms("AssesseeNo")
                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.LeavingDate).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("LeavingDate")) = True, "", TPFormMain.sqlReaderTPForms("LeavingDate"))
                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.JoinDate).Text = IIf(IsDBNull(TPFormMain.sqlReaderTPForms("JoinDate")) = True, "", TPFormMain.sqlReaderTPForms("JoinDate"))
                        ' A NULL estimate means there was no saved computation row for this year,
                        ' recorded as Tag 0. Rows with saved figures get Tag 1 and keep their
                        ' stored values.
                        If IsDBNull(TPFormMain.sqlReaderTPForms("EstimatedTDSValue")) = True Then
                            Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EmployeeId).Tag = 0
                            'Employee has not been assigned any pay scale yet then calculate salary based on this data  
                            BlnComputeTax = False
                            BlackData = False

                            'Now Check if employee is Senior citizen or not
                            If IsDate(Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.DOB).Text) = True Then
                                ' Without a valid date of birth, BlnComputeTax and BlackData stay
                                ' False when they are handed to the tax calculators.
                                BlnComputeTax = CheckSeniorCitizen(DateValue(Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.DOB).Text), dtFinYearStartDate, BlackData)
                            End If
                            ' The employee id is placed unquoted in the DataTable filter, so it is
                            ' matched as a number. Only the first matching pay-scale row is used.
                            If dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EmployeeId).Text & "").Length > 0 Then
                                ' Employees who opted for the new slab go to
                                ' CalculateTaxUnderSec115BAC and all others to CalculateTax. Both
                                ' receive the same pay-scale row, sex, flags and sheet row index.
                                If intIsOptForNewTaxSlabUnderSec115BAC = 1 Then
                                    Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstTDS).Text = CalculateTaxUnderSec115BAC(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EmployeeId).Text & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.Sex).Text, BlnComputeTax, i, BlackData)
                                Else
                                    Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstTDS).Text = CalculateTax(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EmployeeId).Text & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.Sex).Text, BlnComputeTax, i, BlackData)
                                End If

                                ' Months are estimated, and the row is added to the pay-scale
                                ' list, only when the join date is a valid date.
                                If IsDate(Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.JoinDate).Text) = True Then
                                    dtJoinDate = DateValue(Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.JoinDate).Text)
                                    ' The year is compared with text from the combo. Joining
                                    ' before the start year counts the full 12 months, and joining
                                    ' after the end year (the last four characters) counts 0.
                                    If DateAndTime.Year(dtJoinDate) < Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) Then
                                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstMonth).Text = 12
                                    ElseIf DateAndTime.Year(dtJoinDate) > Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) Then
                                        Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstMonth).Text = 0
                                    Else
                                        ' A strMonthStart of "MAR" makes the twelve-month year
                                        ' begin in March; otherwise it runs April to March. The
                                        ' count includes the join month.
                                        If Me.strMonthStart = "MAR" Then
                                            ' For a March start, months 3 to 12 give 15 minus the
                                            ' month, e.g. March gives 12 and December gives 3.
                                            If DateAndTime.Month(dtJoinDate) >= 3 And DateAndTime.Month(dtJoinDate) <= 12 Then
                                                Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstMonth).Text = 13 - (DateAndTime.Month(dtJoinDate) - 2)
                                            ElseIf DateAndTime.Month(dtJoinDate) >= 1 And DateAndTime.Month(dtJoinDate) <= 2 And DateAndTime.Year(dtJoinDate) = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) Then
                                                ' January and February of the end year give 3 minus
                                                ' the month, so January counts 2 and February 1.
                                                Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstMonth).Text = 13 - (DateAndTime.Month(dtJoinDate) + 10)
                                            Else
                                                ' Any other case, such as January or February of the
                                                ' start year, counts as a full 12 months.
                                                Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstMonth).Text = 12
                                            End If
                                        Else
                                            ' For an April start, months 4 to 12 give 16 minus the
                                            ' month, e.g. April gives 12, July 9 and December 4.
                                            If DateAndTime.Month(dtJoinDate) >= 4 And DateAndTime.Month(dtJoinDate) <= 12 Then
                                                Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstMonth).Text = 13 - (DateAndTime.Month(dtJoinDate) - 3)
                                            ElseIf DateAndTime.Month(dtJoinDate) >= 1 And DateAndTime.Month(dtJoinDate) <= 3 And DateAndTime.Year(dtJoinDate) = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) Then
                                                ' January to March of the end year give 4 minus the
                                                ' month: January 3, February 2, March 1.
                                                Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstMonth).Text = 13 - (DateAndTime.Month(dtJoinDate) + 9)
                                            Else
                                                ' Joining from January to March of the start year,
                                                ' before the year begins, counts all 12 months.
                                                Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EstMonth).Text = 12
                                            End If
                                        End If
                                    End If
                                    'Save this value in 1st pay arraylist for future processing
                                    EmpForThoseTaxComputedFromPayScale.Add(CInt(i))
                                End If  'End of if entered date is valid then display last 2 pay no and salary and tax deducted
                            End If 'End of if dtaset contains pay scale then calculate salary based on pay scale
                        Else
                            Me.sprEmployeeTDSSheet_Sheet1.Cells(i, columns6.EmployeeId).Tag = 1
                        End If 'End of to compute salary from PayScale
                        i = i + 1
                    End If
                Loop  ''End of main query loop
            End If  ''Main Query returns dataset
            ' Trims the spare rows so the sheet holds exactly the kept employees. When nothing was
            ' read, this leaves zero rows.
            Me.sprEmployeeTDSSheet_Sheet1.RowCount = i
            If Not TPFormMain.sqlReaderTPForms.IsClosed Then TPFormMain.sqlReaderTPForms.Close()
        Catch ex As Exception
            ' Any failure while building the query, reading or calculating is logged under this
            ' method's name and not rethrown.
            Errors.LogError(ex.Message, "LoadEmployeeAndTheirTDSDetails", True)
        Finally
            ' The shared SQL text and command are cleared and the reader closed, so these
            ' TPFormMain fields do not carry this query into their next use. The cursor is
            ' restored even after an error.
            TPFormMain.StrSql = Nothing : TPFormMain.sqlCmdTPForms = Nothing
            If Not TPFormMain.sqlReaderTPForms.IsClosed Then TPFormMain.sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
