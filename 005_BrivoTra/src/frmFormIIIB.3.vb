' Loads and saves one return of the form, keyed by the deductor id plus the FY, month, return type
' and branch combo boxes. It moves data between three tables and the form's controls and two
' spreadsheet grids. Every query filters on that same five-part key, supplied by
' AddFormKeyParameters, so loads and saves address the same rows. Saves replace rather than edit:
' inside one transaction on cnTpForms they delete the keyed rows, fill an empty table for its
' schema, add fresh rows and let a command builder insert them. The shared StrSql and
' sqlCmdTPForms fields are reused by each routine in turn.
Imports System.Data.SqlClient

Partial Public Class frmFormIIIB
    Inherits System.Windows.Forms.Form

    Private Sub AddFormKeyParameters(ByVal cmd As SqlCommand)
        cmd.Parameters.AddWithValue("@DeductorID", intDeductorId)
        cmd.Parameters.AddWithValue("@FY", cboFY.Text)
        cmd.Parameters.AddWithValue("@ReturnMonth", cboMonths.Text)
        cmd.Parameters.AddWithValue("@ReturnType", cboReturnType.Text)
        cmd.Parameters.AddWithValue("@Branch", cboBranch.Text)
    End Sub

    Private Sub LoadChallan()
        On Error GoTo Line1
        Dim da As New SqlDataAdapter()
        Dim ds As New DataSet("Challan")
        Dim dt As New DataTable("Challan")
        Dim drRow As DataRow

        StrSql = "Select * From [FormIIIB_Challan] Where DeductorID = @DeductorID And FY = @FY And ReturnMonth = @ReturnMonth And ReturnType = @ReturnType And Branch = @Branch"
        da = New SqlDataAdapter(StrSql, cnTpForms)
        AddFormKeyParameters(da.SelectCommand)
        da.Fill(ds, "Challan")
        dt = ds.Tables("Challan")

        ' Setting the count to zero first drops rows left from a previous key. Five blank rows are
        ' then added beyond the loaded ones, so three stored challans give eight sheet rows.
        sprChallan_Sheet1.RowCount = 0
        sprChallan_Sheet1.RowCount = dt.Rows.Count + 5

        For iRow As Integer = 0 To dt.Rows.Count - 1
            drRow = dt.Rows(iRow)
            ' DBNull values become empty text. The five stored columns fill sheet columns 0 to 4
            ' in this order.
            sprChallan_Sheet1.Cells(iRow, 0).Text = IIf(IsDBNull(drRow("CIN")), "", drRow("CIN")).ToString
            sprChallan_Sheet1.Cells(iRow, 1).Text = IIf(IsDBNull(drRow("Amt")), "", drRow("Amt")).ToString
            sprChallan_Sheet1.Cells(iRow, 2).Text = IIf(IsDBNull(drRow("PaymentDate")), "", drRow("PaymentDate")).ToString
            sprChallan_Sheet1.Cells(iRow, 3).Text = IIf(IsDBNull(drRow("BankName")), "", drRow("BankName")).ToString
            sprChallan_Sheet1.Cells(iRow, 4).Text = IIf(IsDBNull(drRow("BranchName")), "", drRow("BranchName")).ToString
        Next iRow

        Dim cb As New SqlCommandBuilder(da)
        cb.DataAdapter.Update(dt)

ExitPath:
        Exit Sub
Line1:
        ' The error is shown and then swallowed, so the caller carries on as if the load had
        ' succeeded.
        MsgBox("Error at frmFormIIIB : LoadChallan " & vbCrLf & Err.Description, vbInformation)
        Resume ExitPath
    End Sub
    Private Sub SaveComputation()
        On Error GoTo Line1
        Dim da As New SqlDataAdapter()
        Dim ds As New DataSet("Computation")
        Dim dt As New DataTable("Computation")
        Dim tran As SqlTransaction = Nothing

        ' Saving deletes and then reinserts inside one transaction, so if any later step fails the
        ' handler rolls back and the old rows survive. BeginTransaction is called directly, so
        ' cnTpForms must already be open.
        StrSql = "Delete From [FormIIIB_Computation] Where DeductorID = @DeductorID And FY = @FY And ReturnMonth = @ReturnMonth And ReturnType = @ReturnType And Branch = @Branch"
        tran = cnTpForms.BeginTransaction()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms, tran)
        AddFormKeyParameters(sqlCmdTPForms)
        sqlCmdTPForms.ExecuteNonQuery()
        sqlCmdTPForms = Nothing

        StrSql = "Select * From [FormIIIB_Computation] Where DeductorID = @DeductorID And FY = @FY And ReturnMonth = @ReturnMonth And ReturnType = @ReturnType And Branch = @Branch"
        da = New SqlDataAdapter(StrSql, cnTpForms)
        AddFormKeyParameters(da.SelectCommand)
        ' The connection now has a pending local transaction, and SqlClient rejects a command on
        ' that connection that is not enlisted in it. The select therefore carries tran. Because
        ' it runs after the delete in the same transaction, it returns no rows, only the table
        ' schema the new rows need.
        da.SelectCommand.Transaction = tran
        da.Fill(ds, "Computation")
        dt = ds.Tables("Computation")

        Dim drNewRow As DataRow
        ' Exactly six rows are written, one for each sheet row 0 to 5, whether or not they hold
        ' data. Sheet column 1 is not stored.
        For Row As Integer = 0 To 5
            drNewRow = dt.NewRow()
            drNewRow("DeductorID") = intDeductorId
            drNewRow("FY") = cboFY.Text
            drNewRow("ReturnMonth") = cboMonths.Text
            drNewRow("ReturnType") = cboReturnType.Text
            drNewRow("Branch") = cboBranch.Text

            drNewRow("Slab") = sprComputation_Sheet1.Cells(Row, 0).Text
            drNewRow("EmpMar") = sprComputation_Sheet1.Cells(Row, 2).Text
            drNewRow("EmpApr") = sprComputation_Sheet1.Cells(Row, 3).Text
            drNewRow("EmpMay") = sprComputation_Sheet1.Cells(Row, 4).Text
            drNewRow("EmpJun") = sprComputation_Sheet1.Cells(Row, 5).Text
            drNewRow("EmpJul") = sprComputation_Sheet1.Cells(Row, 6).Text
            drNewRow("EmpAug") = sprComputation_Sheet1.Cells(Row, 7).Text
            drNewRow("EmpSep") = sprComputation_Sheet1.Cells(Row, 8).Text
            drNewRow("EmpOct") = sprComputation_Sheet1.Cells(Row, 9).Text
            drNewRow("EmpNov") = sprComputation_Sheet1.Cells(Row, 10).Text
            drNewRow("EmpDec") = sprComputation_Sheet1.Cells(Row, 11).Text
            drNewRow("EmpJan") = sprComputation_Sheet1.Cells(Row, 12).Text
            drNewRow("EmpFeb") = sprComputation_Sheet1.Cells(Row, 13).Text
            ' Val reads leading digits and stops at the first character it cannot parse, so a
            ' value such as "1,500" stores 1 and blank text stores 0.
            drNewRow("TotalEmp") = Val(sprComputation_Sheet1.Cells(Row, 14).Value)
            drNewRow("TptalAmt") = Val(sprComputation_Sheet1.Cells(Row, 15).Value)

            dt.Rows.Add(drNewRow)
        Next Row

        ' The builder derives the insert command from the select's table. Every row here is new,
        ' so Update issues only inserts, and the commit happens only after all six succeed.
        Dim cb As New SqlCommandBuilder(da)
        cb.DataAdapter.Update(dt)
        tran.Commit()
        tran = Nothing

ExitPath:
        Exit Sub
Line1:
        ' tran is set to Nothing after a commit, and its Connection becomes Nothing once it has
        ' completed, so a rollback is attempted only for a transaction that is still open.
        If Not tran Is Nothing AndAlso Not tran.Connection Is Nothing Then tran.Rollback()
        MsgBox("Error at frmFormIIIB : SaveComputation " & vbCrLf & Err.Description, vbInformation)
        Resume ExitPath
    End Sub
    Private Sub LoadComputation()
        ' Clears rows 0 to 5 and columns 2 to 13, the month cells the loop below refills, so slabs
        ' with no stored data show blank. This runs before the error trap is set, so a failure
        ' here goes to the caller.
        sprComputation_Sheet1.ClearRange(0, 2, 6, 12, True)
        On Error GoTo Line1
        Dim da As New SqlDataAdapter()
        Dim ds As New DataSet("Computation")
        Dim dt As New DataTable("Computation")
        Dim drRow As DataRow

        StrSql = "Select * From [FormIIIB_Computation] Where DeductorID = @DeductorID And FY = @FY And ReturnMonth = @ReturnMonth And ReturnType = @ReturnType And Branch = @Branch"
        da = New SqlDataAdapter(StrSql, cnTpForms)
        AddFormKeyParameters(da.SelectCommand)
        da.Fill(ds, "Computation")
        dt = ds.Tables("Computation")

        ' Each stored row goes to the sheet row whose slab label matches it; a row with no matching
        ' label goes to the sheet row of its position.
        For intTableRow As Integer = 0 To dt.Rows.Count - 1
            drRow = dt.Rows(intTableRow)
            ' For example, the second stored row (index 1) whose slab text matches sheet row 4
            ' lands on row 4. If no label matches, it lands on row 1. A later row aimed at the
            ' same sheet row overwrites the earlier one.
            Dim iRow As Integer = intTableRow
            For r As Integer = 0 To 5
                If sprComputation_Sheet1.Cells(r, 0).Text = drRow("Slab").ToString Then
                    iRow = r
                    Exit For
                End If
            Next r
            ' Only the twelve month columns are loaded. The values SaveComputation stores from
            ' sheet columns 14 and 15 are not written back here.
            sprComputation_Sheet1.Cells(iRow, 2).Text = IIf(IsDBNull(drRow("EmpMar")), "", drRow("EmpMar"))
            sprComputation_Sheet1.Cells(iRow, 3).Text = IIf(IsDBNull(drRow("EmpApr")), "", drRow("EmpApr"))
            sprComputation_Sheet1.Cells(iRow, 4).Text = IIf(IsDBNull(drRow("EmpMay")), "", drRow("EmpMay"))
            sprComputation_Sheet1.Cells(iRow, 5).Text = IIf(IsDBNull(drRow("EmpJun")), "", drRow("EmpJun"))
            sprComputation_Sheet1.Cells(iRow, 6).Text = IIf(IsDBNull(drRow("EmpJul")), "", drRow("EmpJul"))
            sprComputation_Sheet1.Cells(iRow, 7).Text = IIf(IsDBNull(drRow("EmpAug")), "", drRow("EmpAug"))
            sprComputation_Sheet1.Cells(iRow, 8).Text = IIf(IsDBNull(drRow("EmpSep")), "", drRow("EmpSep"))
            sprComputation_Sheet1.Cells(iRow, 9).Text = IIf(IsDBNull(drRow("EmpOct")), "", drRow("EmpOct"))
            sprComputation_Sheet1.Cells(iRow, 10).Text = IIf(IsDBNull(drRow("EmpNov")), "", drRow("EmpNov"))
            sprComputation_Sheet1.Cells(iRow, 11).Text = IIf(IsDBNull(drRow("EmpDec")), "", drRow("EmpDec"))
            sprComputation_Sheet1.Cells(iRow, 12).Text = IIf(IsDBNull(drRow("EmpJan")), "", drRow("EmpJan"))
            sprComputation_Sheet1.Cells(iRow, 13).Text = IIf(IsDBNull(drRow("EmpFeb")), "", drRow("EmpFeb"))
        Next intTableRow

ExitPath:
        Exit Sub
Line1:
        MsgBox("Error at frmFormIIIB : LoadComputation " & vbCrLf & Err.Description, vbInformation)
        Resume ExitPath
    End Sub
    Private Sub SaveMainForm()
        On Error GoTo Line1
        Dim da As New SqlDataAdapter()
        Dim ds As New DataSet("FormIIIB")
        Dim dt As New DataTable("FormIIIB")
        Dim tran As SqlTransaction = Nothing

        StrSql = "Delete From [FormIIIB] Where DeductorID = @DeductorID And FY = @FY And ReturnMonth = @ReturnMonth And ReturnType = @ReturnType And Branch = @Branch"
        tran = cnTpForms.BeginTransaction()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms, tran)
        AddFormKeyParameters(sqlCmdTPForms)
        sqlCmdTPForms.ExecuteNonQuery()
        sqlCmdTPForms = Nothing

        StrSql = "Select * From [FormIIIB] Where DeductorID = @DeductorID And FY = @FY And ReturnMonth = @ReturnMonth And ReturnType = @ReturnType And Branch = @Branch"
        da = New SqlDataAdapter(StrSql, cnTpForms)
        AddFormKeyParameters(da.SelectCommand)
        da.SelectCommand.Transaction = tran
        da.Fill(ds, "FormIIIB")
        dt = ds.Tables("FormIIIB")

        Dim drNewRow As DataRow
        ' When no row comes back, a new row is built and added further down. Otherwise the first
        ' returned row is overwritten in place.
        If dt.Rows.Count = 0 Then
            drNewRow = dt.NewRow()
        Else
            drNewRow = dt.Rows(0)   'Update 1st row
        End If

        drNewRow("DeductorID") = intDeductorId
        drNewRow("FY") = cboFY.Text
        drNewRow("ReturnMonth") = cboMonths.Text
        drNewRow("ReturnType") = cboReturnType.Text
        drNewRow("Branch") = cboBranch.Text
        drNewRow("TIN") = txtTIN.Text
        drNewRow("MVATTIN") = txtMVATTIN.Text
        drNewRow("WhetherFirstReturn") = cboFirstReturn.Text
        drNewRow("WhetherLastReturn") = cboLastReturn.Text
        drNewRow("Location") = cboLocPTtaxOff.Text
        drNewRow("EmployerEmail") = txtEmployerEmail.Text
        drNewRow("PeriodicityOfReturn") = cboPeriodicity.Text
        drNewRow("PeriodFrom") = mskPeriodFrom.Text
        drNewRow("PeriodTo") = mskPeriodTo.Text
        drNewRow("TaxPayerName") = txtTaxPayerName.Text
        drNewRow("PTRCNo") = txtPTRCNo.Text
        drNewRow("GRN") = txtGRN.Text
        ' Money fields go through Val, so blank text stores 0 and "2500.50" stores 2500.5. The
        ' masked date fields are stored as their displayed text.
        drNewRow("TotalTaxPayable") = Val(txtTotalTaxPayable.Text)
        drNewRow("DifferAmtPaid") = Val(txtDifferencePaid.Text)
        drNewRow("InterestAmt") = Val(txtInterestAmount.Text)
        drNewRow("Penalty") = Val(txtPenalty.Text)
        drNewRow("LateFee") = Val(txtLateFee.Text)
        drNewRow("ExceesPaid") = Val(txtExcessPaid.Text)
        drNewRow("NetAmtPayable") = Val(txtNetPayable.Text)
        drNewRow("AmtAlreadyPaid") = Val(txtAmtAlreadyPaid.Text)
        drNewRow("BallanceOrRefund") = Val(txtBalanceOrRefund.Text)
        drNewRow("VerName") = txtVerName.Text
        drNewRow("Designation") = txtDesignation.Text
        drNewRow("Email") = txtEmail.Text
        drNewRow("FormDate") = mskDate.Text
        drNewRow("FormPlace") = txtPlace.Text

        If dt.Rows.Count = 0 Then
            dt.Rows.Add(drNewRow)
        End If

        Dim cb As New SqlCommandBuilder(da)
        ' Commits only after the row is written. Any failure before this point reaches the
        ' handler, which also rolls back the delete.
        cb.DataAdapter.Update(dt)
        tran.Commit()
        tran = Nothing

ExitPath:
        Exit Sub
Line1:
        If Not tran Is Nothing AndAlso Not tran.Connection Is Nothing Then tran.Rollback()
        MsgBox("Error at frmFormIIIB : SaveMainForm " & vbCrLf & Err.Description, vbInformation)
        Resume ExitPath
    End Sub
    Private Sub LoadForm()
        ' Loads run in order: header, then computation grid, then challans. LoadComputation and
        ' LoadChallan trap their own errors, so a failure in one shows a message and the next load
        ' still runs.
        LoadMainForm()
        LoadComputation()
        LoadChallan()
    End Sub
End Class
