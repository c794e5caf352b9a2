Imports System.Data.SqlClient
Partial Public Class frmPFeReturn
    Inherits System.Windows.Forms.Form

    ' PFeReturn columns in the order of the grid's columns 0 to 25, the layout LoadEmpPFDetails
    ' fills from the salary details.
    Private ReadOnly arrPFReturnColumns() As String = {"MemberId", "MemberName", "EPFWages", "EPSWages", "EPFContDue", "EPFContRemmited", _
        "EPSContDue", "EPSContRemmited", "DiffEPFSContDue", "DiffEPFSContRemmited", "NCPDays", "RefOfAdvance", "ArrearEPFWages", _
        "ArrearEPFEEShare", "ArrearEPFERShare", "ArrearEPS", "FatherName", "RelationspWithMem", "DOB", "Gender", "DateofJoinEPF", _
        "DateofJoinEPS", "DateofExitfrmEPF", "DateofExitfrmEPS", "Reasonforleaving", "EmployeeID"}

    ''' <summary>
    ''' Shows the return saved for the deductor, the chosen month and the chosen year, one member a
    ''' row in saved order. The grid is emptied first, so a month with nothing saved (or just
    ''' deleted) shows blank.
    ''' </summary>
    Private Sub LoadPFReturnDetails()
        ' The row count is not reduced here, so rows left from a longer earlier month stay in the
        ' grid as blank rows below the loaded members.
        Try
            Me.Cursor = Cursors.WaitCursor
            sprPF_Sheet1.ClearRange(0, 0, sprPF_Sheet1.RowCount, sprPF_Sheet1.ColumnCount, True)
            Dim dtReturn As New DataTable
            ' The key matches the one btnSave_Click deletes and inserts under: the month as the
            ' combo shows it (for example "APR") and the first four characters of the year, so
            ' "2015-2016" is stored as FY "2015".
            Dim adReturn As New SqlDataAdapter("Select * From PFeReturn Where DeductorAssesseeNo=@DeductorAssesseeNo And PFMonth=@PFMonth And FY=@FY Order By SrNo", cnTpForms)
            adReturn.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adReturn.SelectCommand.Parameters.AddWithValue("@PFMonth", cboMonth.Text)
            adReturn.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            ' The connection is checked just before Fill, after the query and its parameters are
            ' built.
            CheckDatabaseConnection()
            adReturn.Fill(dtReturn)
            For intRow As Integer = 0 To dtReturn.Rows.Count - 1
                ' The sheet grows one row whenever the row being filled is its last, so one blank
                ' row always stays below the last member. For example, with a 3-row sheet and 5
                ' saved members, filling rows 2, 3 and 4 grows the sheet to 4, 5 and then 6 rows.
                If intRow >= sprPF_Sheet1.RowCount - 1 Then sprPF_Sheet1.RowCount = sprPF_Sheet1.RowCount + 1
                ' Each grid column index reads the PFeReturn column of the same index in
                ' arrPFReturnColumns. Math.Min keeps a grid with fewer than 26 columns from
                ' indexing past its last column.
                For intCol As Integer = 0 To Math.Min(arrPFReturnColumns.Length, sprPF_Sheet1.ColumnCount) - 1
                    ' A NULL field gives empty text here, because DBNull.ToString is "". This
                    ' matches the save, which writes blank cells as NULL.
                    sprPF_Sheet1.Cells(intRow, intCol).Text = dtReturn.Rows(intRow)(arrPFReturnColumns(intCol)).ToString
                Next
            Next
        Catch ex As Exception
            LogError(ex.ToString, "frmPFeReturn - LoadPFReturnDetails", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub frmPFeReturn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The flag is set for the whole load, and the Finally block clears it even when a step
            ' throws.
            blnFormLoad = True
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            ' The same index is chosen as on frmOrganisationIndex, so both lists are expected to
            ' come from FinancialYearRange in the same order.
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            ' The month's period is worked out from the year in strFY.
            strFY = cboFinancialYear.Text
            ' The organisation's PF codes by state name the file.
            dsDedPFDet = New DataSet
            ' dsDedPFDet and daDedPFDet are form-level fields. They are filled here, once per load
            ' of the form.
            daDedPFDet = New SqlDataAdapter("Select * From [Deductor PF Details] Where DeductorAssesseeNo=@DeductorAssesseeNo", cnTpForms)
            daDedPFDet.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            daDedPFDet.Fill(dsDedPFDet)
            ' The pay period and the month list follow the organisation's year settings, the
            ' calendar month from April when it has none.
            strMonthStart = "01"
            strMonthEnd = "Month End"
            MonthStartStatuas = 1
            intMonthRange = 2
            Dim dtRange As New DataTable
            ' The settings row is the one with the latest FinancialYear not after the chosen year,
            ' so settings carry forward. With rows for 2013 and 2016 and the year 2015-2016, the
            ' 2013 row is used.
            Dim adRange As New SqlDataAdapter("Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And FinancialYear=(Select Max(FinancialYear) From [Deductor FY Range Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And FinancialYear<=@FinancialYear)", cnTpForms)
            adRange.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adRange.SelectCommand.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adRange.Fill(dtRange)
            If dtRange.Rows.Count > 0 Then
                ' Each NULL setting falls back to the default assigned above, one field at a time.
                strMonthStart = IIf(IsDBNull(dtRange.Rows(0)("MonthStartFrom")), "01", dtRange.Rows(0)("MonthStartFrom"))
                strMonthEnd = IIf(IsDBNull(dtRange.Rows(0)("MonthEndAT")), "Month End", dtRange.Rows(0)("MonthEndAT"))
                MonthStartStatuas = IIf(IsDBNull(dtRange.Rows(0)("MonthOF")), 1, dtRange.Rows(0)("MonthOF"))
                ' Only a StartingYear of exactly "MAR" starts the month list at March. Any other
                ' value keeps April.
                If dtRange.Rows(0)("StartingYear").ToString = "MAR" Then intMonthRange = 1
            End If
            cboMonth.Items.Clear()
            If intMonthRange = 1 Then
                cboMonth.Items.AddRange(New Object() {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"})
            Else
                cboMonth.Items.AddRange(New Object() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
            End If
        Catch ex As Exception
            LogError(ex.ToString, "frmPFeReturn - frmPFeReturn_Load", True)
        Finally
            blnFormLoad = False
        End Try
    End Sub

    ''' <summary>
    ''' Clearing first stops rows from an earlier load or from saved data mixing with the rows
    ''' LoadEmpPFDetails writes.
    ''' </summary>
    Private Sub btnFillfrmSalary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillfrmSalary.Click
        If cboMonth.SelectedIndex = -1 Then
            MsgBox("Please select the Month.", MsgBoxStyle.Information)
            Exit Sub
        End If
        sprPF_Sheet1.ClearRange(0, 0, sprPF_Sheet1.RowCount, sprPF_Sheet1.ColumnCount, True)
        LoadEmpPFDetails()
    End Sub

    ''' <summary>
    ''' Replaces the month's saved return with the grid's rows (those with a member name), one
    ''' PFeReturn row a member, in the columns LoadPFReturnDetails reads them back from.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cboMonth.SelectedIndex = -1 Then
            MsgBox("Please select the Month.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The transaction is declared outside the Try, so the Catch can roll it back.
        Dim trnSave As SqlTransaction = Nothing
        Try
            CheckDatabaseConnection()
            ' The delete and every insert run in one transaction. If any insert fails, the delete
            ' is undone and the previously saved return stays.
            trnSave = cnTpForms.BeginTransaction()
            Dim cmdSave As New SqlCommand("Delete From PFeReturn Where DeductorAssesseeNo=@DeductorAssesseeNo And PFMonth=@PFMonth And FY=@FY", cnTpForms, trnSave)
            cmdSave.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            cmdSave.Parameters.AddWithValue("@PFMonth", cboMonth.Text)
            cmdSave.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            cmdSave.ExecuteNonQuery()
            ' The column list and the parameter list both come from arrPFReturnColumns, so they
            ' stay aligned. The result reads "...,FY,MemberId,...) Values(...,@FY,@MemberId,...".
            cmdSave.CommandText = "Insert Into PFeReturn(DeductorAssesseeNo,PFMonth,FY," & String.Join(",", arrPFReturnColumns) & ") Values(@DeductorAssesseeNo,@PFMonth,@FY,@" & String.Join(",@", arrPFReturnColumns) & ")"
            For intCol As Integer = 0 To arrPFReturnColumns.Length - 1
                ' The parameters are created once as NVarChar and reused for each row; only their
                ' values change.
                cmdSave.Parameters.Add("@" & arrPFReturnColumns(intCol), SqlDbType.NVarChar)
            Next
            For intRow As Integer = 0 To sprPF_Sheet1.NonEmptyRowCount - 1
                ' Rows with no member name in column 1 are skipped and are not saved.
                If sprPF_Sheet1.Cells(intRow, 1).Text.Trim <> "" Then
                    For intCol As Integer = 0 To arrPFReturnColumns.Length - 1
                        ' A blank cell is stored as NULL, and LoadPFReturnDetails shows it again
                        ' as empty text.
                        cmdSave.Parameters("@" & arrPFReturnColumns(intCol)).Value = IIf(sprPF_Sheet1.Cells(intRow, intCol).Text.Trim = "", DBNull.Value, sprPF_Sheet1.Cells(intRow, intCol).Text.Trim)
                    Next
                    cmdSave.ExecuteNonQuery()
                End If
            Next
            trnSave.Commit()
            ' Reloading after the commit shows the rows as saved, in SrNo order.
            LoadPFReturnDetails()
            MsgBox("Details Saved Sucessfully!", MsgBoxStyle.Information)
        Catch ex As Exception
            ' After a commit, or once the connection is lost, the transaction's Connection is
            ' Nothing, so Rollback is attempted only while the transaction is still live.
            If trnSave IsNot Nothing AndAlso trnSave.Connection IsNot Nothing Then trnSave.Rollback()
            LogError(ex.ToString, "frmPFeReturn - btnSave_Click", True)
        End Try
    End Sub

End Class
