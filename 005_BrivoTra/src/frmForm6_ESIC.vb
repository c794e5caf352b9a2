Imports System.Data.SqlClient

''' <summary>
''' ESIC Form 6: the register of employees for a financial year, one wage period per month
''' (APR..MAR). The year's row goes to [FormNo6_ESIC] (PaidOn1..12: the day of the month the wages
''' of each period were paid) and one row per employee to [FormNo6_ESIC_WagePeriod]: Col1..Col6 the
''' particulars (insurance No., name, father's/husband's name, department, joining and leaving
''' dates), then days, wages and employee's contribution for each of the 12 periods (Col7..Col42)
''' and the totals and average daily wages (Col43..Col46). Both are keyed by the organisation's
''' AssesseeNo and FY. With nothing saved, the register is computed from [Monthly Salary Details].
''' The register has no report of its own: it is printed from the grid.
''' </summary>
Public Class frmForm6_ESIC
    ''' <summary>
    ''' Period order of the register: index m (0 = APR … 11 = MAR) fixes both the grid columns of
    ''' period m and the PaidOn cell m, and ComputeRegister matches the first three letters of a
    ''' salary month against it.
    ''' </summary>
    ReadOnly strMonths() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
    ''' <summary>
    ''' Grid columns 0..5 hold the particulars (Col1..Col6); period m uses columns 6 + 3m (days), 7
    ''' + 3m (wages) and 8 + 3m (contribution). For example, MAR (m = 11) uses 39, 40 and 41, so the
    ''' totals land in 42..45.
    ''' </summary>
    Const TEXT_COLUMNS As Integer = 6

    ''' <summary>
    ''' Opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmForm6_ESIC_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If blnApplyColorTheme Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' Centred horizontally: for an 800-wide form and a 200-wide label, x = 400 - 100 = 300.
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        ' Period headings: days, wages and contribution under each month.
        For m As Integer = 0 To 11
            ' For APR (m = 0) the three headings go to columns 6, 7 and 8.
            SprRegister_Sheet1.ColumnHeader.Cells(0, TEXT_COLUMNS + m * 3).Text = strMonths(m) & " days"
            SprRegister_Sheet1.ColumnHeader.Cells(0, TEXT_COLUMNS + m * 3 + 1).Text = strMonths(m) & " wages"
            SprRegister_Sheet1.ColumnHeader.Cells(0, TEXT_COLUMNS + m * 3 + 2).Text = strMonths(m) & " contribution"
            SprPaidOn_Sheet1.ColumnHeader.Cells(0, m).Text = strMonths(m)
        Next
        ' The combo only ever holds the one FY selected on frmOrganisationIndex.
        cboFY.Items.Clear()
        cboFY.Items.Add(frmOrganisationIndex.cboFinancialYear.Text)
        ' Selecting the FY loads the register.
        cboFY.SelectedIndex = 0
    End Sub

    Private Sub cboFY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        ' Clearing the items can raise the event with no selection; there is nothing to load then.
        If cboFY.SelectedIndex = -1 Then Exit Sub
        LoadRegister()
    End Sub

    ''' <summary>
    ''' The saved register of the FY, else the one computed from the salaries.
    ''' </summary>
    Private Sub LoadRegister()
        ' The PaidOn row and the employee rows are read separately, so a saved PaidOn row can show
        ' with computed employee rows when no wage-period rows exist.
        Try
            Me.Cursor = Cursors.WaitCursor
            lblFiilFromSave.Visible = False
            ' Blank the 12 PaidOn cells first, so a year with no saved row does not keep the
            ' previous values.
            SprPaidOn_Sheet1.ClearRange(0, 0, 1, 12, True)
            StrSql = "SELECT * FROM dbo.[FormNo6_ESIC] WHERE AssesseeNo=@AssesseeNo And FY=@FY"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            ' FY is matched on the first four characters of the combo text.
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.Read Then
                For m As Integer = 1 To 12
                    ' PaidOn1..PaidOn12 fill cells 0..11 in APR..MAR order.
                    SprPaidOn_Sheet1.Cells(0, m - 1).Text = sqlReaderTPForms("PaidOn" & m).ToString
                Next
                lblFiilFromSave.Visible = True
            End If
            ' The reader must be closed before the adapter runs a second command on the same
            ' connection.
            sqlReaderTPForms.Close()

            Dim dtRows As New DataTable
            Dim sqlDA As New SqlDataAdapter("SELECT * FROM dbo.[FormNo6_ESIC_WagePeriod] WHERE AssesseeNo=@AssesseeNo And FY=@FY Order By RowID", cnTpForms)
            sqlDA.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlDA.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlDA.Fill(dtRows)
            If dtRows.Rows.Count > 0 Then
                ' The grid gets one more row than the saved rows, so it ends with a blank row;
                ' btnSave_Click skips it because it has no name.
                SprRegister_Sheet1.RowCount = dtRows.Rows.Count + 1
                SprRegister_Sheet1.ClearRange(0, 0, SprRegister_Sheet1.RowCount, SprRegister_Sheet1.ColumnCount, True)
                For i As Integer = 0 To dtRows.Rows.Count - 1
                    ' Col1..Col46 map to grid columns 0..45 as saved; totals are shown as stored
                    ' and are not recomputed here.
                    For c As Integer = 1 To 46
                        SprRegister_Sheet1.Cells(i, c - 1).Text = dtRows.Rows(i)("Col" & c).ToString
                    Next
                Next
            Else
                ComputeRegister()
            End If
        Catch ex As Exception
            LogError(ex.Message, "LoadRegister", True)
        Finally
            ' Closing the reader here covers an exception thrown while it was still open.
            StrSql = Nothing : sqlCmdTPForms = Nothing : If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' One row per employee with ESIC deducted in the FY: each month's paid days, gross wages and
    ''' ESIC deducted, then the totals and the average daily wages (total wages / total days).
    ''' </summary>
    Private Sub ComputeRegister()
        ' The IN subquery keeps every salary month of each employee who had ESIC deducted in any
        ' month, including months with zero ESIC. The left join leaves the insurance No. blank
        ' when there are no ESIC details.
        Dim dtSalary As New DataTable
        StrSql = "Select S.EmployeeID,Upper(Left(S.SalMonth,3)) As SalMonth,IsNull(S.ActualWorkingDays,0) As Days,IsNull(S.GrossSalary,0) As Wages,IsNull(S.ESIC,0) As ESIC," & _
                 "IsNull(B.ESICID,'') As ESICID,E.FirstName+' '+IsNull(E.MiddleName,'')+' '+IsNull(E.LastName,'') As Name,IsNull(E.FatherName,'') As FatherName," & _
                 "IsNull(E.Department,'') As Department,IsNull(E.JoinDate,'') As JoinDate,IsNull(E.LeavingDate,'') As LeavingDate " & _
                 "From [Monthly Salary Details] S Inner Join [EmployeeInfo] E On E.EmployeeID=S.EmployeeID " & _
                 "Left Join [Employee ESIC Details] B On B.EmployeeID=S.EmployeeID And B.DeductorAssesseeNo=@DedAssNo " & _
                 "Where S.DeductorAssesseeNo=@DedAssNo And S.FY=@FY And S.EmployeeID In (Select EmployeeID From [Monthly Salary Details] Where DeductorAssesseeNo=@DedAssNo And FY=@FY And IsNull(ESIC,0)>0) " & _
                 "Order By Name"
        Dim sqlDA As New SqlDataAdapter(StrSql, cnTpForms)
        sqlDA.SelectCommand.Parameters.AddWithValue("@DedAssNo", intDeductorAssesseeNo)
        sqlDA.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
        sqlDA.Fill(dtSalary)

        ' Distinct employee IDs in first-seen order; a position in this list is that employee's
        ' grid row. Because the rows come sorted by name, the grid follows names, and two
        ' employees with the same name still get separate rows.
        Dim lstEmployees As New List(Of String)
        For Each dr As DataRow In dtSalary.Rows
            If Not lstEmployees.Contains(dr("EmployeeID").ToString) Then lstEmployees.Add(dr("EmployeeID").ToString)
        Next
        ' One spare blank row again follows the employees, as in LoadRegister.
        SprRegister_Sheet1.RowCount = lstEmployees.Count + 1
        SprRegister_Sheet1.ClearRange(0, 0, SprRegister_Sheet1.RowCount, SprRegister_Sheet1.ColumnCount, True)
        For Each dr As DataRow In dtSalary.Rows
            Dim i As Integer = lstEmployees.IndexOf(dr("EmployeeID").ToString)
            ' The particulars are rewritten for each salary row of the employee; they come from
            ' the same joined employee record each time.
            SprRegister_Sheet1.Cells(i, 0).Text = dr("ESICID").ToString
            SprRegister_Sheet1.Cells(i, 1).Text = dr("Name").ToString
            SprRegister_Sheet1.Cells(i, 2).Text = dr("FatherName").ToString
            SprRegister_Sheet1.Cells(i, 3).Text = dr("Department").ToString
            SprRegister_Sheet1.Cells(i, 4).Text = dr("JoinDate").ToString
            SprRegister_Sheet1.Cells(i, 5).Text = dr("LeavingDate").ToString
            ' SalMonth is already upper-cased to three letters, e.g. "April" becomes "APR", giving
            ' m = 0 and column 6. A month not in strMonths gives -1 and the row is ignored.
            Dim m As Integer = Array.IndexOf(strMonths, dr("SalMonth").ToString)
            If m >= 0 Then
                Dim c As Integer = TEXT_COLUMNS + m * 3
                ' Values are added to what the cell already holds, so several salary rows for the
                ' same month accumulate. Each is rounded before adding: wages 1000.4 and 500.6
                ' give 1000 + 501 = 1501.
                SprRegister_Sheet1.Cells(i, c).Text = Val(SprRegister_Sheet1.Cells(i, c).Text) + Math.Round(Val(dr("Days").ToString))
                SprRegister_Sheet1.Cells(i, c + 1).Text = Val(SprRegister_Sheet1.Cells(i, c + 1).Text) + Math.Round(Val(dr("Wages").ToString))
                SprRegister_Sheet1.Cells(i, c + 2).Text = Val(SprRegister_Sheet1.Cells(i, c + 2).Text) + Math.Round(Val(dr("ESIC").ToString))
            End If
        Next
        ' Totals are calculated only for employee rows, not for the spare row.
        For i As Integer = 0 To lstEmployees.Count - 1
            CalculateRowTotals(i)
        Next
    End Sub

    ''' <summary>
    ''' Col43..Col45 = the row's days, wages and contribution summed over the 12 periods; Col46 =
    ''' total wages / total days, rounded (0 without days).
    ''' </summary>
    Private Sub CalculateRowTotals(ByVal iRow As Integer)
        ' Val of blank text is 0, so an empty period counts as zero.
        Dim dblDays, dblWages, dblContr As Double
        For m As Integer = 0 To 11
            dblDays = dblDays + Val(SprRegister_Sheet1.Cells(iRow, TEXT_COLUMNS + m * 3).Text)
            dblWages = dblWages + Val(SprRegister_Sheet1.Cells(iRow, TEXT_COLUMNS + m * 3 + 1).Text)
            dblContr = dblContr + Val(SprRegister_Sheet1.Cells(iRow, TEXT_COLUMNS + m * 3 + 2).Text)
        Next
        ' Grid columns 42..45 correspond to Col43..Col46.
        SprRegister_Sheet1.Cells(iRow, 42).Text = dblDays
        SprRegister_Sheet1.Cells(iRow, 43).Text = dblWages
        SprRegister_Sheet1.Cells(iRow, 44).Text = dblContr
        ' Example: 26 + 25 = 51 days and 15000 + 14000 = 29000 wages give 29000 / 51 ≈ 568.6,
        ' shown as 569.
        SprRegister_Sheet1.Cells(iRow, 45).Text = IIf(dblDays > 0, Math.Round(dblWages / dblDays), 0)
    End Sub

    Private Sub SprRegister_Change(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles SprRegister.Change
        ' Only edits in the period columns 6..41 refresh the row totals; an edited total stays
        ' until a period cell of that row changes.
        If e.Column >= TEXT_COLUMNS And e.Column < 42 Then CalculateRowTotals(e.Row)
    End Sub

    ''' <summary>
    ''' Replaces the FY's register in one batch; rows without a name are skipped.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The wage period runs from 1 April of the FY's starting year to 31 March of the next
            ' year, passed as day/month/year text.
            Dim intYear As Integer = Val(Strings.Left(cboFY.Text, 4))
            sqlCmdTPForms = New SqlCommand
            With sqlCmdTPForms.Parameters
                .AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                .AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
                .AddWithValue("@WagePeriodFrom", "01/04/" & intYear)
                .AddWithValue("@WagePeriodTo", "31/03/" & (intYear + 1))
            End With
            StrSql = "Delete From [FormNo6_ESIC] Where AssesseeNo=@AssesseeNo And FY=@FY" & vbCrLf & _
                     "Delete From [FormNo6_ESIC_WagePeriod] Where AssesseeNo=@AssesseeNo And FY=@FY" & vbCrLf & _
                     "Insert Into [FormNo6_ESIC] (AssesseeNo,FY,WagePeriodFrom,WagePeriodTo"
            Dim strValues As String = "@AssesseeNo,@FY,@WagePeriodFrom,@WagePeriodTo"
            For m As Integer = 1 To 12
                StrSql = StrSql & ",PaidOn" & m
                strValues = strValues & ",@PaidOn" & m
                ' A blank or non-numeric PaidOn cell is saved as 0; CLng rounds a fractional
                ' value.
                sqlCmdTPForms.Parameters.AddWithValue("@PaidOn" & m, CLng(Val(SprPaidOn_Sheet1.Cells(0, m - 1).Text)))
            Next
            StrSql = StrSql & ") Values (" & strValues & ")"

            ' RowID numbers only the named rows, from 1 and without gaps. LoadRegister orders by
            ' RowID, so a reload keeps the grid order.
            Dim intRowID As Integer
            For i As Integer = 0 To SprRegister_Sheet1.RowCount - 1
                ' Column 1 (name) decides whether a row is saved, which drops the spare blank row.
                If Trim(SprRegister_Sheet1.Cells(i, 1).Text) <> "" Then
                    intRowID += 1
                    Dim strNames As String = "AssesseeNo,FY,RowID,WagePeriodFrom,WagePeriodTo"
                    strValues = "@AssesseeNo,@FY," & intRowID & ",@WagePeriodFrom,@WagePeriodTo"
                    For c As Integer = 1 To 46
                        strNames = strNames & ",Col" & c
                        ' Every row's parameters share one command, so the grid row index makes
                        ' each name unique, e.g. row 3, Col7 becomes @R3C7.
                        strValues = strValues & ",@R" & i & "C" & c
                        If c <= TEXT_COLUMNS Then
                            ' Particulars are saved as text, with an empty string in place of
                            ' Nothing.
                            sqlCmdTPForms.Parameters.AddWithValue("@R" & i & "C" & c, If(SprRegister_Sheet1.Cells(i, c - 1).Text, ""))
                        Else
                            ' Period and total columns are saved as whole numbers: "568.6" is
                            ' saved as 569 and "abc" as 0.
                            sqlCmdTPForms.Parameters.AddWithValue("@R" & i & "C" & c, CLng(Val(SprRegister_Sheet1.Cells(i, c - 1).Text)))
                        End If
                    Next
                    StrSql = StrSql & vbCrLf & "Insert Into [FormNo6_ESIC_WagePeriod] (" & strNames & ") Values (" & strValues & ")"
                End If
            Next
            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            ' A timeout of 0 means no time limit for the batch, which grows with the number of
            ' employees.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()
            ' The register on screen now matches what is saved.
            lblFiilFromSave.Visible = True
            MsgBox("Form Saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing : Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' After the saved rows are removed, LoadRegister finds none and recomputes the register from
    ''' the salaries. It also runs when the delete failed.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            StrSql = "Delete From [FormNo6_ESIC] Where AssesseeNo=@AssesseeNo And FY=@FY" & vbCrLf & _
                     "Delete From [FormNo6_ESIC_WagePeriod] Where AssesseeNo=@AssesseeNo And FY=@FY"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlCmdTPForms.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End Try
        LoadRegister()
    End Sub

    ''' <summary>
    ''' Printed from the grid through PrintSpreadSheet, which refuses an expired demo.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The title joins the organisation's first, middle and last names from
        ' frmOrganisationIndex with the FY text.
        PrintSpreadSheet(SprRegister, "Form No. 6 - Register of Employees - " & frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text & " - F.Y. " & cboFY.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
