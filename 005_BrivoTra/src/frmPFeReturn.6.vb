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
        Try
            Me.Cursor = Cursors.WaitCursor
            sprPF_Sheet1.ClearRange(0, 0, sprPF_Sheet1.RowCount, sprPF_Sheet1.ColumnCount, True)
            Dim dtReturn As New DataTable
            Dim adReturn As New SqlDataAdapter("Select * From PFeReturn Where DeductorAssesseeNo=@DeductorAssesseeNo And PFMonth=@PFMonth And FY=@FY Order By SrNo", cnTpForms)
            adReturn.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adReturn.SelectCommand.Parameters.AddWithValue("@PFMonth", cboMonth.Text)
            adReturn.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            CheckDatabaseConnection()
            adReturn.Fill(dtReturn)
            For intRow As Integer = 0 To dtReturn.Rows.Count - 1
                If intRow >= sprPF_Sheet1.RowCount - 1 Then sprPF_Sheet1.RowCount = sprPF_Sheet1.RowCount + 1
                For intCol As Integer = 0 To Math.Min(arrPFReturnColumns.Length, sprPF_Sheet1.ColumnCount) - 1
                    sprPF_Sheet1.Cells(intRow, intCol).Text = dtReturn.Rows(intRow)(arrPFReturnColumns(intCol)).ToString
                Next
            Next
        Catch ex As Exception
            LogError(ex.ToString, "frmPFeReturn - LoadPFReturnDetails", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
