' Builds a two-sheet provident fund summary for the organisation and financial year chosen on
' frmOrganisationIndex. On load, ShowDues first fills the payment sheet month by month from stored
' challan details. Then either LoadEmployerWages (6500 wage ceiling, fixed percentages) or
' LoadEmployerWagesNew (15000 ceiling, branch contribution rate) computes the dues sheet from
' monthly salary rows. Each month is one grid row whose column 0 text drives the queries, and row
' 12 of each sheet receives column totals. The statement text, command and reader are shared
' variables, and CreateWagesCommand wraps whatever StrSql holds, so each query string must be
' assigned before that call.
Imports System.Data.common
Public Class frmPFSummaryReport

#Region "ModuleLevel Declaration"
    ''' <summary>
    ''' Counters used by ShowDues and by the totals passes; the per-month loops in the two dues
    ''' methods declare their own intRow, so this field is only the row counter of those passes.
    ''' </summary>
    Dim intCol As Integer
    Dim intRow As Integer
    ''' <summary>
    ''' Percentage of wages used for each contribution share by LoadEmployerWagesNew. It starts at
    ''' 12 and is replaced from the PF master when a row with no PFState exists. The value then
    ''' persists for later calls on the same form instance.
    ''' </summary>
    Dim dblBranchPFContributionRate As Double = 12.0#
#End Region


    ''' <summary>
    ''' Fills the caption and establishment name from the organisation index form, then loads
    ''' payments first and dues second. Any exception is logged under this method's name, and the
    ''' shared SQL objects are released afterwards.
    ''' </summary>
    Private Sub frmPFSummaryReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Me.Text = "PF Summary report of : " & frmOrganisationIndex.txtFirstName.Text & " " & frmOrganisationIndex.txtMiddleName.Text & " " & frmOrganisationIndex.txtLastName.Text
            Me.Label1.Text = Me.Label1.Text & " " & frmOrganisationIndex.cboFinancialYear.Text
            txtEsttName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            ' Trim removes the surplus spaces left when the middle or last name is blank.
            txtEsttName.Text = Trim(txtEsttName.Text)

            ShowDues(frmOrganisationIndex.cboFinancialYear.Text)
            ' Plain string comparison of the year text, which orders correctly because both sides
            ' share the YYYY-YYYY shape. "2017-2018" first differs at the fourth character, 7
            ' against 8, so it takes the 6500-ceiling rules; "2018-2019" and later take the
            ' 15000-ceiling rules.
            If frmOrganisationIndex.cboFinancialYear.Text >= "2018-2019" Then
                LoadEmployerWagesNew(frmOrganisationIndex.cboFinancialYear.Text)
            Else
                LoadEmployerWages(frmOrganisationIndex.cboFinancialYear.Text)
            End If
        Catch ex As Exception
            LogError(ex.Message, "frmPFSummaryReport_Load", True)
        Finally
            ' Clears the shared statement and command and closes the shared reader, even when
            ' loading failed partway.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies each month's challan figures into the payment sheet, then writes column totals for
    ''' both sheets into row 12. Rows 0 through NonEmptyRowCount - 2 are read, each keyed by the
    ''' month text in column 0, the assessee number and the year's first four characters.
    ''' </summary>
    Private Sub ShowDues(ByVal strFinancialYear As String)
        Try
            For intRow = 0 To sprPayment_Sheet1.NonEmptyRowCount - 2
                StrSql = "Select AC1SubscriberNo,AC1Wages,Part1Total1,Part1Total2,Part1Total3,Part1Total4,Part1Total5,Part1PresentationDate From [Employee Provident Fund Challan Details] Where  AssesseeNo=@AssesseeNo And AY=@AY And Month=@Month"
                Dim sqlCmdDues As New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdDues.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                ' Example: "2018-2019" yields "2018" for the AY filter.
                sqlCmdDues.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
                ' If() turns a Nothing cell text into an empty string, so the parameter gets a
                ' string rather than Nothing.
                sqlCmdDues.Parameters.AddWithValue("@Month", If(sprPayment_Sheet1.Cells(intRow, 0).Text, ""))
                ' The command and reader are held in the shared variables so the Finally block can
                ' close the reader.
                sqlCmdTPForms = sqlCmdDues
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                ' When several challan rows match a month, each read overwrites the same cells, so
                ' the last row returned remains. A month with no match keeps its previous cell
                ' contents.
                If sqlReaderTPForms.HasRows = True Then
                    While sqlReaderTPForms.Read()
                        ' The first and last fields fall back to an empty string on DBNull, and
                        ' the amounts fall back to 0. Fields 3 and 4 land in columns 5 and 4
                        ' respectively.
                        sprPayment_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms(0)) = True, "", sqlReaderTPForms(0))
                        sprPayment_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms(1)) = True, 0, sqlReaderTPForms(1))
                        sprPayment_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms(2)) = True, 0, sqlReaderTPForms(2))
                        sprPayment_Sheet1.Cells(intRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms(3)) = True, 0, sqlReaderTPForms(3))
                        sprPayment_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms(4)) = True, 0, sqlReaderTPForms(4))
                        sprPayment_Sheet1.Cells(intRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms(5)) = True, 0, sqlReaderTPForms(5))
                        sprPayment_Sheet1.Cells(intRow, 7).Text = IIf(IsDBNull(sqlReaderTPForms(6)) = True, 0, sqlReaderTPForms(6))
                        sprPayment_Sheet1.Cells(intRow, 8).Text = IIf(IsDBNull(sqlReaderTPForms(7)) = True, "", sqlReaderTPForms(7))
                    End While
                End If
                ' Closed inside the loop because ADO.NET permits one open reader per connection
                ' unless MARS is enabled, and the next month executes a new reader on cnTpForms.
                sqlReaderTPForms.Close()
            Next

            ' Row 12 is blanked first so its old total is not added back in. Val then sums rows 0
            ' through RowCount - 2, treating blank or non-numeric text as 0; with 13 rows that is
            ' rows 0 to 11. The dues totals made here are rebuilt after the dues methods run.
            For intCol = 1 To sprDues_Sheet1.ColumnCount - 1
                sprDues_Sheet1.Cells(12, intCol).Text = Nothing
                sprPayment_Sheet1.Cells(12, intCol).Text = Nothing
                For intRow = 0 To sprDues_Sheet1.RowCount - 2
                    sprDues_Sheet1.Cells(12, intCol).Text = Val(sprDues_Sheet1.Cells(12, intCol).Text) + Val(sprDues_Sheet1.Cells(intRow, intCol).Text)
                    sprPayment_Sheet1.Cells(12, intCol).Text = Val(sprPayment_Sheet1.Cells(12, intCol).Text) + Val(sprPayment_Sheet1.Cells(intRow, intCol).Text)
                Next
            Next

        Catch ex As Exception
            LogError(ex.Message, "ShowDues", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Wraps the current StrSql in a command on cnTpForms with the four parameters every wages
    ''' query uses. The text is taken at construction, so the caller must assign StrSql first. The
    ''' year is cut to its first four characters, and a Nothing month becomes an empty string.
    ''' </summary>
    Private Function CreateWagesCommand(ByVal strFinancialYear As String, ByVal strMonth As String) As SqlClient.SqlCommand
        Dim sqlCmdWages As New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdWages.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo.ToString)
        sqlCmdWages.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
        sqlCmdWages.Parameters.AddWithValue("@SalMonth", If(strMonth, ""))
        sqlCmdWages.Parameters.AddWithValue("@DeductorId", intDeductorId.ToString)
        Return sqlCmdWages
    End Function

    ''' <summary>
    ''' Completed years of age on the 1st of the month of grid row intRow, row 0 being April of the
    ''' year's start.
    ''' </summary>
    Private Function AgeAtMonth(ByVal dtDob As Date, ByVal strFinancialYear As String, ByVal intRow As Integer) As Integer
        ' DateSerial rolls months past 12 into the next year. For "2018-2019", row 0 gives 1 April
        ' 2018, row 9 gives month 13, i.e. 1 January 2019, and row 11 gives month 15, i.e. 1 March
        ' 2019.
        Dim dtAt As Date = DateSerial(CInt(Microsoft.VisualBasic.Left(strFinancialYear, 4)), 4 + intRow, 1)
        ' DateDiff by year counts only changes of calendar year, so it is one too high when the
        ' birthday has not yet come in that year.
        AgeAtMonth = DateDiff(DateInterval.Year, dtDob, dtAt)
        ' Example: for someone born 15 June 1960 and checked on 1 April 2018, DateDiff gives 58.
        ' The 58th birthday, 15 June 2018, falls after the check date, so the result becomes 57.
        If DateAdd(DateInterval.Year, AgeAtMonth, dtDob) > dtAt Then AgeAtMonth -= 1
    End Function

    ''' <summary>
    ''' Computes each month's dues for years before 2018-2019 from salary rows with PF above zero,
    ''' using one query for wages up to 6500 and one for wages above. Both bands add into the same
    ''' per-month totals despite the LessThan6500 names. The month's row is written to dues columns
    ''' 1 to 7 before the next month starts.
    ''' </summary>
    Private Sub LoadEmployerWages(ByVal strFinancialYear As String)
        Dim dsPfWagesLessThanEqual6500 As New DataSet
        Dim daPfWagesLessThanEqual6500 As New SqlClient.SqlDataAdapter
        Dim drPfWagesLessThanEqual6500 As DataRow
        Dim dsPfWagesGreaterThan6500 As New DataSet
        Dim daPfWagesGreaterThan6500 As New SqlClient.SqlDataAdapter
        Dim drPfWagesGreaterThan6500 As DataRow
        Dim dblEmplContriAmountLessThan6500 As Double = 0
        Dim dblEmplContriPensionAmountLessThan6500 As Double = 0
        Dim dblAdminChargeLessThan6500 As Double = 0
        Dim dblInspectionChargeLessThan6500 As Double = 0
        Dim dblAdminPayableLessThan6500 As Double = 0

        Dim dblEmplContriAmountGreaterThan6500 As Double = 0
        Dim dblEmplContriPensionAmountGreaterThan6500 As Double = 0
        Dim dblAdminChargeGreaterThan6500 As Double = 0
        Dim dblInspectionChargeGreaterThan6500 As Double = 0
        Dim dblAdminPayableGreaterThan6500 As Double = 0
        Dim dblWages As Double = 0.0#
        Dim intNoOfEmployees As Integer = 0
        Dim intAge As Integer = 0

        ' Months run over rows 0 through NonEmptyRowCount - 2. Every accumulator is reset here so
        ' one month's figures never carry into the next.
        For intRow As Integer = 0 To sprDues_Sheet1.NonEmptyRowCount - 2
            dblEmplContriAmountLessThan6500 = 0.0#
            dblEmplContriPensionAmountLessThan6500 = 0.0#
            dblAdminChargeLessThan6500 = 0.0#
            dblInspectionChargeLessThan6500 = 0.0#
            dblAdminPayableLessThan6500 = 0.0#
            intNoOfEmployees = 0
            intAge = 0
            dblWages = 0.0#
            ' The right join is narrowed back by the WHERE on p.DeductorId, so only salary rows
            ' with a matching EmployeeInfo row of this deductor remain. Wages arrives already
            ' rounded to whole units.
            StrSql = "select IsNull(p.DOB,'') as DOB,p.EmployeeId,q.* from [EmployeeInfo] p " & _
                     "Right Join (Select EmployeeId,Round(Wages,0) as Wages From [Monthly Salary Details] Where " & _
                     "DeductorAssesseeNo= @DeductorAssesseeNo And FY=@FY And  " & _
                     "Upper(SalMonth)=@SalMonth " & _
                     "And Wages > 0 And Wages Is Not Null And Wages <= 6500 And " & _
                      "PF > 0 And PF Is Not Null And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = @DeductorId) )q on p.EmployeeId = q.EmployeeId where p.DeductorId = @DeductorId "

            daPfWagesLessThanEqual6500 = New SqlClient.SqlDataAdapter(CreateWagesCommand(strFinancialYear, sprDues_Sheet1.Cells(intRow, 0).Text))
            ' The reused DataSet is emptied before Fill so Tables(0) holds only this month's rows;
            ' otherwise earlier months' rows would be counted again.
            dsPfWagesLessThanEqual6500.Clear()
            daPfWagesLessThanEqual6500.Fill(dsPfWagesLessThanEqual6500, "SalDetlessEqual6500")

            For ctr = 0 To dsPfWagesLessThanEqual6500.Tables(0).Rows.Count - 1
                drPfWagesLessThanEqual6500 = dsPfWagesLessThanEqual6500.Tables(0).Rows(ctr)
                intAge = 0
                ' Age is computed only when the DOB passes the Nothing and IsDate checks;
                ' otherwise intAge stays 0 and the below-58 rules apply. A DBNull DOB is replaced
                ' by Now(), which also yields an age below 58.
                If IIf(IsDBNull(drPfWagesLessThanEqual6500("DOB")) = True, Now(), drPfWagesLessThanEqual6500("DOB")) <> Nothing Then
                    If IsDate(IIf(IsDBNull(drPfWagesLessThanEqual6500("DOB")) = True, Now(), drPfWagesLessThanEqual6500("DOB"))) = True Then
                        ' Age is counted in completed years on the 1st of the salary month.
                        intAge = AgeAtMonth(DateValue(IIf(IsDBNull(drPfWagesLessThanEqual6500("DOB")) = True, Now(), drPfWagesLessThanEqual6500("DOB"))), strFinancialYear, intRow)
                    End If
                End If
                ' Math.Round rounds halves to the even neighbour, so 0.5 goes to 0 and 1.5 to 2;
                ' this holds for every rounding below.
                dblWages = dblWages + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual6500("Wages")) = True, 0, drPfWagesLessThanEqual6500("Wages")))
                ' At 58 or more on the 1st of the month, two 12% shares go to contribution and
                ' nothing to pension. Otherwise 12% plus 3.67% go to contribution and 8.33% to
                ' pension, each rounded separately: wages 6000 give 720 + 220 = 940 and pension
                ' 500 (from 499.8).
                If intAge >= 58 Then
                    dblEmplContriAmountLessThan6500 = dblEmplContriAmountLessThan6500 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual6500("Wages")) = True, 0, drPfWagesLessThanEqual6500("Wages")) * 0.12, 0)
                    dblEmplContriAmountLessThan6500 = dblEmplContriAmountLessThan6500 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual6500("Wages")) = True, 0, drPfWagesLessThanEqual6500("Wages")) * 0.12, 0)

                Else
                    dblEmplContriAmountLessThan6500 = dblEmplContriAmountLessThan6500 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual6500("Wages")) = True, 0, drPfWagesLessThanEqual6500("Wages")) * 0.12, 0)
                    dblEmplContriAmountLessThan6500 = dblEmplContriAmountLessThan6500 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual6500("Wages")) = True, 0, drPfWagesLessThanEqual6500("Wages")) * 0.0367, 0)
                    dblEmplContriPensionAmountLessThan6500 = dblEmplContriPensionAmountLessThan6500 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual6500("Wages")) = True, 0, drPfWagesLessThanEqual6500("Wages")) * 0.0833)
                End If
                ' The 1.1% admin charge and 0.01% inspection charge are summed unrounded and
                ' rounded once per month when written; wages 6000 add 66 and 0.6.
                dblAdminChargeLessThan6500 = dblAdminChargeLessThan6500 + (IIf(IsDBNull(drPfWagesLessThanEqual6500("Wages")) = True, 0, drPfWagesLessThanEqual6500("Wages")) * 0.011)
                dblInspectionChargeLessThan6500 = dblInspectionChargeLessThan6500 + (IIf(IsDBNull(drPfWagesLessThanEqual6500("Wages")) = True, 0, drPfWagesLessThanEqual6500("Wages")) * 0.0001)
                ' In this band the admin-payable base is the full wage.
                dblAdminPayableLessThan6500 = dblAdminPayableLessThan6500 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual6500("Wages")) = True, 0, drPfWagesLessThanEqual6500("Wages")))
                intNoOfEmployees = intNoOfEmployees + 1
            Next

            StrSql = "select IsNull(p.DOB,'')as DOB,p.EmployeeId,q.* from [EmployeeInfo] p " & _
                     "Right Join (Select EmployeeId,Round(Wages,0) as Wages From [Monthly Salary Details] Where " & _
                     "DeductorAssesseeNo= @DeductorAssesseeNo And FY=@FY And  " & _
                     "Upper(SalMonth)=@SalMonth " & _
                     "And Wages > 6500 And " & _
                      "PF > 0 And PF Is Not Null And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = @DeductorId) )q on p.EmployeeId = q.EmployeeId where p.DeductorId = @DeductorId "
            daPfWagesGreaterThan6500 = New SqlClient.SqlDataAdapter(CreateWagesCommand(strFinancialYear, sprDues_Sheet1.Cells(intRow, 0).Text))
            dsPfWagesGreaterThan6500.Clear()
            daPfWagesGreaterThan6500.Fill(dsPfWagesGreaterThan6500, "SalDetGreaterthan6500")
            For ctr = 0 To dsPfWagesGreaterThan6500.Tables(0).Rows.Count - 1
                drPfWagesGreaterThan6500 = dsPfWagesGreaterThan6500.Tables(0).Rows(ctr)
                intAge = 0
                If IIf(IsDBNull(drPfWagesGreaterThan6500("DOB")) = True, Now(), drPfWagesGreaterThan6500("DOB")) <> Nothing Then
                    If IsDate(IIf(IsDBNull(drPfWagesGreaterThan6500("DOB")) = True, Now(), drPfWagesGreaterThan6500("DOB"))) = True Then
                        intAge = AgeAtMonth(DateValue(IIf(IsDBNull(drPfWagesGreaterThan6500("DOB")) = True, Now(), drPfWagesGreaterThan6500("DOB"))), strFinancialYear, intRow)

                    End If
                End If
                ' Added without Math.Round, unlike the lower band; the query has already rounded
                ' Wages.
                dblWages = dblWages + IIf(IsDBNull(drPfWagesGreaterThan6500("Wages")) = True, 0, drPfWagesGreaterThan6500("Wages"))
                ' At 58 or more, two 12% shares apply as in the lower band. Under 58, pension gets
                ' a flat 541, and contribution gets 12% plus 12% less 541: wages 10000 give 1200 +
                ' 659 = 1859 to contribution and 541 to pension.
                If intAge >= 58 Then
                    dblEmplContriAmountLessThan6500 = dblEmplContriAmountLessThan6500 + Math.Round(IIf(IsDBNull(drPfWagesGreaterThan6500("Wages")) = True, 0, drPfWagesGreaterThan6500("Wages")) * 0.12, 0)
                    dblEmplContriAmountLessThan6500 = dblEmplContriAmountLessThan6500 + Math.Round(IIf(IsDBNull(drPfWagesGreaterThan6500("Wages")) = True, 0, drPfWagesGreaterThan6500("Wages")) * 0.12, 0)
                Else
                    dblEmplContriAmountLessThan6500 = dblEmplContriAmountLessThan6500 + Math.Round(IIf(IsDBNull(drPfWagesGreaterThan6500("Wages")) = True, 0, drPfWagesGreaterThan6500("Wages")) * 0.12, 0)
                    dblEmplContriAmountLessThan6500 = dblEmplContriAmountLessThan6500 + (Math.Round(IIf(IsDBNull(drPfWagesGreaterThan6500("Wages")) = True, 0, drPfWagesGreaterThan6500("Wages")), 0) * 0.12 - 541)
                    dblEmplContriPensionAmountLessThan6500 = dblEmplContriPensionAmountLessThan6500 + 541
                End If
                dblAdminChargeLessThan6500 = dblAdminChargeLessThan6500 + (IIf(IsDBNull(drPfWagesGreaterThan6500("Wages")) = True, 0, drPfWagesGreaterThan6500("Wages")) * 0.011)
                dblInspectionChargeLessThan6500 = dblInspectionChargeLessThan6500 + (IIf(IsDBNull(drPfWagesGreaterThan6500("Wages")) = True, 0, drPfWagesGreaterThan6500("Wages")) * 0.0001)

                ' Wages minus (wages - 6500) caps each employee's admin-payable base at 6500 in
                ' this band.
                dblAdminPayableLessThan6500 = dblAdminPayableLessThan6500 + IIf(IsDBNull(drPfWagesGreaterThan6500("Wages")) = True, 0, drPfWagesGreaterThan6500("Wages")) - (IIf(IsDBNull(drPfWagesGreaterThan6500("Wages")) = True, 0, drPfWagesGreaterThan6500("Wages")) - 6500)
                intNoOfEmployees = intNoOfEmployees + 1
            Next
            ' Columns: 1 employee count, 2 wages, 3 contribution, 4 pension, 5 admin charge, 6 is
            ' 0.5% of the capped admin-payable base, 7 inspection charge. Example for column 6:
            ' employees at 6300 and 9000 give a base of 6300 + 6500 = 12800 and 64.
            sprDues_Sheet1.Cells(intRow, 1).Text = intNoOfEmployees
            sprDues_Sheet1.Cells(intRow, 2).Text = dblWages
            sprDues_Sheet1.Cells(intRow, 3).Text = Math.Round(dblEmplContriAmountLessThan6500)
            sprDues_Sheet1.Cells(intRow, 4).Text = Math.Round(dblEmplContriPensionAmountLessThan6500)
            sprDues_Sheet1.Cells(intRow, 5).Text = Math.Round(dblAdminChargeLessThan6500)
            sprDues_Sheet1.Cells(intRow, 6).Text = Math.Round(dblAdminPayableLessThan6500 * 0.005)
            sprDues_Sheet1.Cells(intRow, 7).Text = Math.Round(dblInspectionChargeLessThan6500)
        Next

        ' Row 12 totals are rebuilt from rows 0 through RowCount - 2 after every month is written,
        ' replacing the totals ShowDues left.
        For intCol = 1 To sprDues_Sheet1.ColumnCount - 1
            sprDues_Sheet1.Cells(12, intCol).Text = Nothing
            For intRow = 0 To sprDues_Sheet1.RowCount - 2
                sprDues_Sheet1.Cells(12, intCol).Text = Val(sprDues_Sheet1.Cells(12, intCol).Text) + Val(sprDues_Sheet1.Cells(intRow, intCol).Text)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Dues for 2018-2019 and later, with the same two-band structure as LoadEmployerWages but
    ''' split at 15000. The contribution share comes from dblBranchPFContributionRate, the admin
    ''' charge is 0.5%, and the inspection charge is 0.
    ''' </summary>
    Private Sub LoadEmployerWagesNew(ByVal strFinancialYear As String)
        Dim dsPfWagesLessThanEqual15000 As New DataSet
        Dim daPfWagesLessThanEqual15000 As New SqlClient.SqlDataAdapter
        Dim drPfWagesLessThanEqual15000 As DataRow
        Dim dsPfWagesGreaterThan15000 As New DataSet
        Dim daPfWagesGreaterThan15000 As New SqlClient.SqlDataAdapter
        Dim dsSalaryDetailTotal As New DataSet
        Dim daSalaryDetailTotal As New SqlClient.SqlDataAdapter
        Dim drPfWagesGreaterThan15000 As DataRow
        Dim dblEmplContriAmountLessThan15000 As Double = 0
        Dim dblEmplContriPensionAmountLessThan15000 As Double = 0
        Dim dblAdminChargeLessThan15000 As Double = 0
        Dim dblInspectionChargeLessThan15000 As Double = 0
        Dim dblAdminPayableLessThan15000 As Double = 0

        Dim dblEmplContriAmountGreaterThan15000 As Double = 0
        Dim dblEmplContriPensionAmountGreaterThan15000 As Double = 0
        Dim dblAdminChargeGreaterThan15000 As Double = 0
        Dim dblInspectionChargeGreaterThan15000 As Double = 0
        Dim dblAdminPayableGreaterThan15000 As Double = 0
        Dim dblWages As Double = 0.0#
        Dim intNoOfEmployees As Integer = 0
        Dim intAge As Integer = 0

        ' DataTable.Select with ISNULL picks PF master rows whose PFState is null. The first such
        ' row supplies the rate, or 12 when its PFContributionRate is DBNull; with no such row the
        ' field keeps its current value.
        If frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'").Length > 0 Then
            dblBranchPFContributionRate = Val(IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFContributionRate")) = True, 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFContributionRate")))
        End If

        ' Per-month reset of all accumulators, as in the older method.
        For intRow As Integer = 0 To sprDues_Sheet1.NonEmptyRowCount - 2
            dblEmplContriAmountLessThan15000 = 0.0#
            dblEmplContriPensionAmountLessThan15000 = 0.0#
            dblAdminChargeLessThan15000 = 0.0#
            dblInspectionChargeLessThan15000 = 0.0#
            dblAdminPayableLessThan15000 = 0.0#
            intNoOfEmployees = 0
            intAge = 0
            dblWages = 0.0#
            StrSql = "select IsNull(p.DOB,'') as DOB,p.EmployeeId,q.* from [EmployeeInfo] p " & _
                     "Right Join (Select EmployeeId,Round(Wages,0) as Wages From [Monthly Salary Details] Where " & _
                     "DeductorAssesseeNo= @DeductorAssesseeNo And FY=@FY And  " & _
                     "Upper(SalMonth)=@SalMonth " & _
                     "And Wages > 0 And Wages Is Not Null And Wages <= 15000 And " & _
                      "PF > 0 And PF Is Not Null And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = @DeductorId) )q on p.EmployeeId = q.EmployeeId where p.DeductorId = @DeductorId "

            daPfWagesLessThanEqual15000 = New SqlClient.SqlDataAdapter(CreateWagesCommand(strFinancialYear, sprDues_Sheet1.Cells(intRow, 0).Text))
            dsPfWagesLessThanEqual15000.Clear()
            daPfWagesLessThanEqual15000.Fill(dsPfWagesLessThanEqual15000, "SalDetlessEqual15000")

            For ctr = 0 To dsPfWagesLessThanEqual15000.Tables(0).Rows.Count - 1
                drPfWagesLessThanEqual15000 = dsPfWagesLessThanEqual15000.Tables(0).Rows(ctr)
                intAge = 0
                If IIf(IsDBNull(drPfWagesLessThanEqual15000("DOB")) = True, Now(), drPfWagesLessThanEqual15000("DOB")) <> Nothing Then
                    If IsDate(IIf(IsDBNull(drPfWagesLessThanEqual15000("DOB")) = True, Now(), drPfWagesLessThanEqual15000("DOB"))) = True Then
                        intAge = AgeAtMonth(DateValue(IIf(IsDBNull(drPfWagesLessThanEqual15000("DOB")) = True, Now(), drPfWagesLessThanEqual15000("DOB"))), strFinancialYear, intRow)
                    End If
                End If
                dblWages = dblWages + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual15000("Wages")) = True, 0, drPfWagesLessThanEqual15000("Wages")))
                ' At 58 or more, two rate shares go to contribution. Otherwise contribution gets
                ' the rate share plus the rate share less 8.33%, and pension gets 8.33%: at rate
                ' 12 and wages 10000 that is 1200 + (1200 - 833) = 1567 and 833.
                If intAge >= 58 Then
                    dblEmplContriAmountLessThan15000 = dblEmplContriAmountLessThan15000 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual15000("Wages")) = True, 0, drPfWagesLessThanEqual15000("Wages")) * dblBranchPFContributionRate / 100, 0)
                    dblEmplContriAmountLessThan15000 = dblEmplContriAmountLessThan15000 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual15000("Wages")) = True, 0, drPfWagesLessThanEqual15000("Wages")) * dblBranchPFContributionRate / 100, 0)
                Else
                    dblEmplContriAmountLessThan15000 = dblEmplContriAmountLessThan15000 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual15000("Wages")) = True, 0, drPfWagesLessThanEqual15000("Wages")) * dblBranchPFContributionRate / 100, 0)
                    dblEmplContriAmountLessThan15000 = dblEmplContriAmountLessThan15000 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual15000("Wages")) = True, 0, drPfWagesLessThanEqual15000("Wages")) * dblBranchPFContributionRate / 100, 0) - Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual15000("Wages")) = True, 0, drPfWagesLessThanEqual15000("Wages")) * 0.0833)
                    dblEmplContriPensionAmountLessThan15000 = dblEmplContriPensionAmountLessThan15000 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual15000("Wages")) = True, 0, drPfWagesLessThanEqual15000("Wages")) * 0.0833)

                End If
                ' The admin charge is 0.5% of full wages, left unrounded until the month total is
                ' written; wages 10000 add 50.
                dblAdminChargeLessThan15000 = dblAdminChargeLessThan15000 + (IIf(IsDBNull(drPfWagesLessThanEqual15000("Wages")) = True, 0, drPfWagesLessThanEqual15000("Wages")) * 0.005)

                dblInspectionChargeLessThan15000 = dblInspectionChargeLessThan15000 + 0 'As Per new regulation(22 m July 2017)
                dblAdminPayableLessThan15000 = dblAdminPayableLessThan15000 + Math.Round(IIf(IsDBNull(drPfWagesLessThanEqual15000("Wages")) = True, 0, drPfWagesLessThanEqual15000("Wages")))
                intNoOfEmployees = intNoOfEmployees + 1
            Next

            StrSql = "select IsNull(p.DOB,'')as DOB,p.EmployeeId,q.* from [EmployeeInfo] p " & _
                     "Right Join (Select EmployeeId,Round(Wages,0) as Wages From [Monthly Salary Details] Where " & _
                     "DeductorAssesseeNo= @DeductorAssesseeNo And FY=@FY And  " & _
                     "Upper(SalMonth)=@SalMonth " & _
                     "And Wages > 15000 And " & _
                      "PF > 0 And PF Is Not Null And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = @DeductorId) )q on p.EmployeeId = q.EmployeeId where p.DeductorId = @DeductorId "
            daPfWagesGreaterThan15000 = New SqlClient.SqlDataAdapter(CreateWagesCommand(strFinancialYear, sprDues_Sheet1.Cells(intRow, 0).Text))
            dsPfWagesGreaterThan15000.Clear()
            daPfWagesGreaterThan15000.Fill(dsPfWagesGreaterThan15000, "SalDetGreaterthan15000")

            ' Per-employee working values for the above-15000 band. They are reset for every
            ' employee below, so nothing carries between rows.
            Dim dblEmpCon As Double = 0.0# 'Employee's Contribution from Greater than 15000 ic
            Dim dblEmpPenCon As Double = 0.0# 'Employee's Pension Contribution from Greater than 15000 ic
            Dim dblEmpConLessThan15000 As Double = 0.0# 'Employee's Contribution
            Dim dblEmpPenConLessThan15000 As Double = 0.0# 'Employee's Pension Contribution
            Dim dblEmpConTotal As Double = 0.0#  'Employee's Contribution
            Dim dblEmpPenConTotal As Double = 0.0# 'Employee's Pension Contribution
            For ctr = 0 To dsPfWagesGreaterThan15000.Tables(0).Rows.Count - 1
                drPfWagesGreaterThan15000 = dsPfWagesGreaterThan15000.Tables(0).Rows(ctr)
                intAge = 0
                If IIf(IsDBNull(drPfWagesGreaterThan15000("DOB")) = True, Now(), drPfWagesGreaterThan15000("DOB")) <> Nothing Then
                    If IsDate(IIf(IsDBNull(drPfWagesGreaterThan15000("DOB")) = True, Now(), drPfWagesGreaterThan15000("DOB"))) = True Then
                        intAge = AgeAtMonth(DateValue(IIf(IsDBNull(drPfWagesGreaterThan15000("DOB")) = True, Now(), drPfWagesGreaterThan15000("DOB"))), strFinancialYear, intRow)

                    End If
                End If
                dblWages = dblWages + IIf(IsDBNull(drPfWagesGreaterThan15000("Wages")) = True, 0, drPfWagesGreaterThan15000("Wages"))
                Dim dblWage15000 As Double = IIf(IsDBNull(drPfWagesGreaterThan15000("Wages")) = True, 0, drPfWagesGreaterThan15000("Wages"))
                dblEmpCon = 0.0#
                dblEmpPenCon = 0.0#
                dblEmpConLessThan15000 = 0.0#
                dblEmpPenConLessThan15000 = 0.0#
                dblEmpPenConTotal = 0.0#
                dblEmpConTotal = 0.0#
                ' The full rate share on all wages is the starting point for the under-58
                ' adjustment below.
                dblEmpConTotal = dblEmpConTotal + Math.Round((dblWage15000 * dblBranchPFContributionRate / 100.0#), 0)
                ' At 58 or more, each of the two additions is the rounded rate share plus a flat
                ' 1250, and pension stays 0. Wages 20000 at rate 12 add 2 x (2400 + 1250) = 7300.
                If intAge >= 58 Then
                    dblEmpCon = dblWage15000 * dblBranchPFContributionRate / 100.0#
                    dblEmpPenCon = 0.0#
                    dblEmplContriAmountLessThan15000 = dblEmplContriAmountLessThan15000 + Math.Round(dblEmpCon + dblEmpPenCon, 0) + 1250.0#
                    dblEmplContriAmountLessThan15000 = dblEmplContriAmountLessThan15000 + Math.Round(dblEmpCon + dblEmpPenCon, 0) + 1250.0#
                    dblEmplContriPensionAmountLessThan15000 = dblEmplContriPensionAmountLessThan15000 + 0.0#
                Else
                    ' Worked example at wages 21000 and rate 12: dblEmpCon = 2520 - 1749 = 771 and
                    ' dblEmpPenCon = round(6000 x 0.0833) = 500. That makes dblEmpConLessThan15000
                    ' 1271, and the pension part starts at 1250.
                    dblEmpCon = Math.Round(dblWage15000 * (dblBranchPFContributionRate / 100.0#), 0) - Math.Round(dblWage15000 * 0.0833, 0)
                    dblEmpPenCon = Math.Round((dblWage15000 - 15000) * 0.0833, 0)
                    dblEmpConLessThan15000 = Math.Round(dblEmpConLessThan15000) + Math.Round(dblEmpCon + dblEmpPenCon, 0)
                    dblEmpPenConLessThan15000 = Math.Round(dblEmpPenConLessThan15000) + 1250.0#
                    ' 1.16% of the wages above 15000 moves from the rate share to pension. For
                    ' 21000 that is 6000 x 0.0116 = 69.6, leaving dblEmpConTotal at 2450.4 and
                    ' dblEmpPenConTotal at 69.6.
                    dblEmpConTotal = dblEmpConTotal - ((dblWage15000 - 15000) * 0.0116)
                    dblEmpPenConTotal = dblEmpPenConTotal + ((dblWage15000 - 15000) * 0.0116)
                    ' For that 21000 example, contribution grows by round(1271 + 2450.4) = 3721
                    ' and pension by round(1250 + 69.6) = 1320.
                    dblEmplContriAmountLessThan15000 = dblEmplContriAmountLessThan15000 + Math.Round(dblEmpConLessThan15000 + dblEmpConTotal)
                    dblEmplContriPensionAmountLessThan15000 = dblEmplContriPensionAmountLessThan15000 + Math.Round(dblEmpPenConLessThan15000 + dblEmpPenConTotal)
                End If
                ' The admin charge uses full wages here too, while column 6 uses the base capped
                ' at 15000.
                dblAdminChargeLessThan15000 = dblAdminChargeLessThan15000 + (IIf(IsDBNull(drPfWagesGreaterThan15000("Wages")) = True, 0, drPfWagesGreaterThan15000("Wages")) * 0.005)

                dblInspectionChargeLessThan15000 = dblInspectionChargeLessThan15000 + 0.0#  'As Per new regulation(22 m July 2017)
                'Admin Charges Payable
                dblAdminPayableLessThan15000 = dblAdminPayableLessThan15000 + IIf(IsDBNull(drPfWagesGreaterThan15000("Wages")) = True, 0, drPfWagesGreaterThan15000("Wages")) - (IIf(IsDBNull(drPfWagesGreaterThan15000("Wages")) = True, 0, drPfWagesGreaterThan15000("Wages")) - 15000.0#)
                intNoOfEmployees = intNoOfEmployees + 1
            Next
            ' Same column layout as LoadEmployerWages. Column 6 is 0.5% of the admin-payable base:
            ' employees at 10000 and 21000 give 10000 + 15000 = 25000 and 125.
            sprDues_Sheet1.Cells(intRow, 1).Text = intNoOfEmployees
            sprDues_Sheet1.Cells(intRow, 2).Text = dblWages
            sprDues_Sheet1.Cells(intRow, 3).Text = Math.Round(dblEmplContriAmountLessThan15000)
            sprDues_Sheet1.Cells(intRow, 4).Text = Math.Round(dblEmplContriPensionAmountLessThan15000)
            sprDues_Sheet1.Cells(intRow, 5).Text = Math.Round(dblAdminChargeLessThan15000)
            sprDues_Sheet1.Cells(intRow, 6).Text = Math.Round(dblAdminPayableLessThan15000 * 0.005)
            sprDues_Sheet1.Cells(intRow, 7).Text = Math.Round(dblInspectionChargeLessThan15000)
        Next

        ' Row 12 totals are rebuilt after all months are written, replacing those written by
        ' ShowDues.
        For intCol = 1 To sprDues_Sheet1.ColumnCount - 1
            sprDues_Sheet1.Cells(12, intCol).Text = Nothing
            For intRow = 0 To sprDues_Sheet1.RowCount - 2
                sprDues_Sheet1.Cells(12, intCol).Text = Val(sprDues_Sheet1.Cells(12, intCol).Text) + Val(sprDues_Sheet1.Cells(intRow, intCol).Text)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Exports whichever sheet currently has focus; with focus on any other control nothing
    ''' happens.
    ''' </summary>
    Private Sub ExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcelToolStripMenuItem.Click
        If ActiveControl.Name = "sprDues" Then
            ExportoExcel(sprDues)
        ElseIf ActiveControl.Name = "sprPayment" Then
            ExportoExcel(sprPayment)
        End If
    End Sub

    ''' <summary>
    ''' Prints the focused sheet with a header title naming dues or payment; with focus on any other
    ''' control nothing is printed.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click

        If ActiveControl.Name = "sprDues" Then
            Dim strFormat As String = Nothing
            strFormat = "/fz""16""/fb1/cPF DUES REPORT/n"
            PrintSpreadSheet(sprDues, strFormat, "")
        ElseIf ActiveControl.Name = "sprPayment" Then
            Dim strFormat As String = Nothing
            strFormat = "/fz""16""/fb1/cPF PAYMENT REPORT/n"
            PrintSpreadSheet(sprPayment, strFormat, "")
        End If
    End Sub

    ''' <summary>
    ''' Creates the form as an MDI child of frmTaxProMainForm once the designer has built its
    ''' controls.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmTaxProMainForm
    End Sub
End Class
