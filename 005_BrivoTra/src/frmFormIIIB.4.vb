' Keeps one return per deductor, financial year, return month, return type and branch in three
' tables: the main form, a six-row slab computation and the challan list. The check routines
' create each table when sys.Tables does not list it; nothing here calls them. LoadMainForm copies
' the main row into the controls, and the save and delete handlers write or remove all three
' tables for the current key. The sheet's month cells feed a per-row and overall tax total. That
' total drives the net payable and balance boxes through one shared TextChanged handler. StrSql,
' cnTpForms and the key values are shared form-level state, and every command runs on cnTpForms,
' which has to be open.
Imports CrystalDecisions.Shared

Partial Public Class frmFormIIIB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the current key's FormIIIB row and copies its columns into the controls. If several
    ''' rows match, only the first is used. If none matches, the method returns without touching any
    ''' control, so the values already shown stay in place.
    ''' </summary>
    Private Sub LoadMainForm()
        On Error GoTo ErrHandler2
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds4s As New DataSet
        Dim dt4s As New DataTable
        ' The deductor id is written into the text, while FY, month, return type and branch come
        ' in as named parameters, so AddFormKeyParameters must supply exactly @FY, @ReturnMonth,
        ' @ReturnType and @Branch.
        StrSql = "Select * From [FormIIIB] Where DeductorID =" & intDeductorId.ToString & " And FY =@FY And ReturnMonth=@ReturnMonth And ReturnType=@ReturnType And Branch=@Branch"

        da = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        AddFormKeyParameters(da.SelectCommand)
        da.Fill(ds4s, "FormIIIB")
        dt4s = ds4s.Tables("FormIIIB")
        If dt4s.Rows.Count <= 0 Then Exit Sub

        With dt4s.Rows(0)
            Me.txtTIN.Text = IIf(IsDBNull(.Item("TIN")) = True, "", .Item("TIN"))
            Me.txtMVATTIN.Text = IIf(IsDBNull(.Item("MVATTIN")) = True, "", .Item("MVATTIN"))
            ' A combo box takes the stored text only when that text is one of its items; any other
            ' value, including a null read as "", leaves the box with no selection instead of free
            ' text.
            If Me.cboFirstReturn.Items.Contains(IIf(IsDBNull(.Item("WhetherFirstReturn")) = True, "", .Item("WhetherFirstReturn"))) Then
                Me.cboFirstReturn.Text = IIf(IsDBNull(.Item("WhetherFirstReturn")) = True, "", .Item("WhetherFirstReturn"))
            Else
                Me.cboFirstReturn.SelectedIndex = -1
            End If
            If Me.cboLastReturn.Items.Contains(IIf(IsDBNull(.Item("WhetherLastReturn")) = True, "", .Item("WhetherLastReturn"))) Then
                Me.cboLastReturn.Text = IIf(IsDBNull(.Item("WhetherLastReturn")) = True, "", .Item("WhetherLastReturn"))
            Else
                Me.cboLastReturn.SelectedIndex = -1
            End If
            If Me.cboLocPTtaxOff.Items.Contains(IIf(IsDBNull(.Item("Location")) = True, "", .Item("Location"))) Then
                Me.cboLocPTtaxOff.Text = IIf(IsDBNull(.Item("Location")) = True, "", .Item("Location"))
            Else
                Me.cboLocPTtaxOff.SelectedIndex = -1
            End If
            Me.txtEmployerEmail.Text = IIf(IsDBNull(.Item("EmployerEmail")) = True, "", .Item("EmployerEmail"))

            If Me.cboPeriodicity.Items.Contains(IIf(IsDBNull(.Item("PeriodicityOfReturn")) = True, "", .Item("PeriodicityOfReturn"))) Then
                Me.cboPeriodicity.Text = IIf(IsDBNull(.Item("PeriodicityOfReturn")) = True, "", .Item("PeriodicityOfReturn"))
            Else
                Me.cboPeriodicity.SelectedIndex = -1
            End If

            ' Dates are stored as nvarchar(10) text. A value that IsDate rejects, or a null, sets
            ' the mask's blank pattern so the masked box shows empty.
            If IsDate(IIf(IsDBNull(.Item("PeriodFrom")) = True, "", .Item("PeriodFrom"))) Then
                Me.mskPeriodFrom.Text = IIf(IsDBNull(.Item("PeriodFrom")) = True, "", .Item("PeriodFrom"))
            Else
                Me.mskPeriodFrom.Text = "__/__/____"
            End If

            If IsDate(IIf(IsDBNull(.Item("PeriodTo")) = True, "", .Item("PeriodTo"))) Then
                Me.mskPeriodTo.Text = IIf(IsDBNull(.Item("PeriodTo")) = True, "", .Item("PeriodTo"))
            Else
                Me.mskPeriodTo.Text = "__/__/____"
            End If

            Me.txtTaxPayerName.Text = IIf(IsDBNull(.Item("TaxPayerName")) = True, "", .Item("TaxPayerName"))
            Me.txtPTRCNo.Text = IIf(IsDBNull(.Item("PTRCNo")) = True, "", .Item("PTRCNo"))
            Me.txtGRN.Text = IIf(IsDBNull(.Item("GRN")) = True, "", .Item("GRN"))
            ' Null amounts show as 0. Each assignment here raises txtTotalTaxPayable_TextChanged,
            ' which recomputes the net payable and balance from whatever amounts are loaded so
            ' far.
            Me.txtTotalTaxPayable.Text = Val(IIf(IsDBNull(.Item("TotalTaxPayable")) = True, 0, .Item("TotalTaxPayable")))
            Me.txtDifferencePaid.Text = Val(IIf(IsDBNull(.Item("DifferAmtPaid")) = True, 0, .Item("DifferAmtPaid")))
            Me.txtInterestAmount.Text = Val(IIf(IsDBNull(.Item("InterestAmt")) = True, 0, .Item("InterestAmt")))
            Me.txtPenalty.Text = Val(IIf(IsDBNull(.Item("Penalty")) = True, 0, .Item("Penalty")))
            Me.txtLateFee.Text = Val(IIf(IsDBNull(.Item("LateFee")) = True, 0, .Item("LateFee")))
            Me.txtExcessPaid.Text = Val(IIf(IsDBNull(.Item("ExceesPaid")) = True, 0, .Item("ExceesPaid")))
            ' The stored net amount is written, but its own TextChanged then overwrites it with
            ' the sum computed from the boxes above. The box therefore ends up showing the
            ' computed net, which can differ from the NetAmtPayable column.
            Me.txtNetPayable.Text = Val(IIf(IsDBNull(.Item("NetAmtPayable")) = True, 0, .Item("NetAmtPayable")))
            Me.txtAmtAlreadyPaid.Text = Val(IIf(IsDBNull(.Item("AmtAlreadyPaid")) = True, 0, .Item("AmtAlreadyPaid")))
            ' No handler recomputes after this line, so the balance keeps the stored value. Before
            ' this, the AmtAlreadyPaid assignment had recalculated it.
            Me.txtBalanceOrRefund.Text = Val(IIf(IsDBNull(.Item("BallanceOrRefund")) = True, 0, .Item("BallanceOrRefund")))
            Me.txtVerName.Text = IIf(IsDBNull(.Item("VerName")) = True, "", .Item("VerName"))
            Me.txtDesignation.Text = IIf(IsDBNull(.Item("Designation")) = True, "", .Item("Designation"))
            Me.txtEmail.Text = IIf(IsDBNull(.Item("Email")) = True, "", .Item("Email"))
            If IsDate(IIf(IsDBNull(.Item("FormDate")) = True, "", .Item("FormDate"))) Then
                Me.mskDate.Text = IIf(IsDBNull(.Item("FormDate")) = True, "", .Item("FormDate"))
            Else
                Me.mskDate.Text = "__/__/____"
            End If

            Me.txtPlace.Text = IIf(IsDBNull(.Item("FormPlace")) = True, "", .Item("FormPlace"))
        End With
' On an error the message is shown and control resumes here. Fields copied before the failing
' column stay filled, and the later ones keep their earlier contents.
ErrHandler1:
        Exit Sub
ErrHandler2:
        MsgBox("Error at frmFormIIIB : LoadMainForm " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler1
    End Sub

    ''' <summary>
    ''' Creates FormIIIB only when sys.Tables has no table of that name. Every column is nullable
    ''' and there is no key or index, so the table itself does not stop two rows sharing the same
    ''' return key.
    ''' </summary>
    Private Sub checkFormIIIBTable()
        On Error GoTo ErrHandler2
        Dim tblFormDetailIIIB As String = "FormIIIB"
        Dim dtr As SqlClient.SqlDataReader
        Dim sqlTemp As SqlClient.SqlCommand
        StrSql = "Select * from sys.Tables where name ='" & tblFormDetailIIIB & "'"
        sqlTemp = New SqlClient.SqlCommand(StrSql, cnTpForms)
        dtr = sqlTemp.ExecuteReader
        ' The reader is closed on both branches before the CREATE runs, because the same
        ' connection cannot run another command while this reader is open.
        If dtr.HasRows Then
            dtr.Close()
            Exit Sub
        End If
        dtr.Close()
        StrSql = "CREATE TABLE [dbo].[" & tblFormDetailIIIB & "](" & _
                 "[DeductorID] [bigint] NULL," & _
                 "[FY] [nvarchar](10) NULL," & _
                 "[ReturnMonth] [nvarchar](10) NULL," & _
                 "[ReturnType] [nvarchar](50) NULL," & _
                 "[Branch] [nvarchar](100) NULL," & _
                 "[TIN] [nvarchar](50) NULL," & _
                 "[MVATTIN] [nvarchar](50) NULL," & _
                 "[WhetherFirstReturn] [nvarchar](5) NULL," & _
                 "[WhetherLastReturn] [nvarchar](5) NULL," & _
                 "[Location] [nvarchar](50) NULL," & _
                 "[EmployerEmail] [nvarchar](100) NULL," & _
                 "[PeriodicityOfReturn] [nvarchar](50) NULL," & _
                 "[PeriodFrom] [nvarchar](10) NULL," & _
                 "[PeriodTo] [nvarchar](10) NULL," & _
                 "[TaxPayerName] [nvarchar](max) NULL," & _
                 "[PTRCNo] [nvarchar](50) NULL," & _
                 "[GRN] [nvarchar](50) NULL," & _
                 "[TotalTaxPayable] [float] NULL," & _
                 "[DifferAmtPaid] [float] NULL," & _
                 "[InterestAmt] [float] NULL," & _
                 "[Penalty] [float] NULL," & _
                 "[LateFee] [float] NULL," & _
                 "[ExceesPaid] [float] NULL," & _
                 "[NetAmtPayable] [float] NULL," & _
                 "[AmtAlreadyPaid] [float] NULL," & _
                 "[BallanceOrRefund] [float] NULL," & _
                 "[VerName] [nvarchar](100) NULL," & _
                 "[Designation] [nvarchar](50) NULL," & _
                 "[Email] [nvarchar](100) NULL," & _
                 "[FormDate] [nvarchar](10) NULL," & _
                 "[FormPlace] [nvarchar](50) NULL" & _
            ") ON [PRIMARY]"
        sqlTemp = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlTemp.ExecuteNonQuery()
ErrHandler1:
        ' Closes a reader that an error may have left open. On the normal path it is already
        ' closed.
        If Not dtr Is Nothing Then dtr.Close()
        Exit Sub
ErrHandler2:
        MsgBox("Error at frmFormIIIB: checkFormIIIBTable" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler1
    End Sub
    ''' <summary>
    ''' Creates the computation table, which holds one row per slab. It stores twelve month counts
    ''' as text from March to February, the same order as sheet columns 2 to 13, followed by an
    ''' employee total and an amount total.
    ''' </summary>
    Private Sub checkFormIIIBComputationTable()
        On Error GoTo ErrHandler2
        Dim tblFormDetailIIIB As String = "FormIIIB_Computation"
        Dim dtr As SqlClient.SqlDataReader
        Dim sqlTemp As SqlClient.SqlCommand
        StrSql = "Select * from sys.Tables where name ='" & tblFormDetailIIIB & "'"
        sqlTemp = New SqlClient.SqlCommand(StrSql, cnTpForms)
        dtr = sqlTemp.ExecuteReader
        If dtr.HasRows Then
            dtr.Close()
            Exit Sub
        End If
        dtr.Close()
        StrSql = "CREATE TABLE [dbo].[" & tblFormDetailIIIB & "](" & _
                 "[DeductorID] [bigint] NULL," & _
                 "[FY] [nvarchar](10) NULL," & _
                 "[ReturnMonth] [nvarchar](10) NULL," & _
                 "[ReturnType] [nvarchar](50) NULL," & _
                 "[Branch] [nvarchar](100) NULL," & _
                 "[Slab] [nvarchar](max) NULL," & _
                 "[EmpMar] [nvarchar](50) NULL," & _
                 "[EmpApr] [nvarchar](50) NULL," & _
                 "[EmpMay] [nvarchar](50) NULL," & _
                 "[EmpJun] [nvarchar](50) NULL," & _
                 "[EmpJul] [nvarchar](50) NULL," & _
                 "[EmpAug] [nvarchar](50) NULL," & _
                 "[EmpSep] [nvarchar](50) NULL," & _
                 "[EmpOct] [nvarchar](50) NULL," & _
                 "[EmpNov] [nvarchar](50) NULL," & _
                 "[EmpDec] [nvarchar](50) NULL," & _
                 "[EmpJan] [nvarchar](50) NULL," & _
                 "[EmpFeb] [nvarchar](50) NULL," & _
                 "[TotalEmp] [bigint] NULL," & _
                 "[TptalAmt] [float] NULL" & _
            ") ON [PRIMARY]"
        sqlTemp = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlTemp.ExecuteNonQuery()

ErrHandler1:
        If Not dtr Is Nothing Then dtr.Close()
        Exit Sub
ErrHandler2:
        MsgBox("Error at frmFormIIIB: checkFormIIIBComputationTable" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler1
    End Sub

    ''' <summary>
    ''' Creates the challan table, one row per challan: CIN, amount, payment date as text, bank and
    ''' branch name. SaveChallan fills it.
    ''' </summary>
    Private Sub checkFormIIIBChallanTable()
        On Error GoTo ErrHandler2
        Dim tblFormDetailIIIB As String = "FormIIIB_Challan"
        Dim dtr As SqlClient.SqlDataReader
        Dim sqlTemp As SqlClient.SqlCommand
        StrSql = "Select * from sys.Tables where name ='" & tblFormDetailIIIB & "'"
        sqlTemp = New SqlClient.SqlCommand(StrSql, cnTpForms)
        dtr = sqlTemp.ExecuteReader
        If dtr.HasRows Then
            dtr.Close()
            Exit Sub
        End If
        dtr.Close()
        StrSql = "CREATE TABLE [dbo].[" & tblFormDetailIIIB & "](" & _
                 "[DeductorID] [bigint] NULL," & _
                 "[FY] [nvarchar](10) NULL," & _
                 "[ReturnMonth] [nvarchar](10) NULL," & _
                 "[ReturnType] [nvarchar](50) NULL," & _
                 "[Branch] [nvarchar](100) NULL," & _
                 "[CIN] [nvarchar](50) NULL," & _
                 "[Amt] [float] NULL," & _
                 "[PaymentDate] [nvarchar](10) NULL," & _
                 "[BankName] [nvarchar](150) NULL," & _
                 "[BranchName] [nvarchar](150) NULL" & _
            ") ON [PRIMARY]"
        sqlTemp = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlTemp.ExecuteNonQuery()
ErrHandler1:
        If Not dtr Is Nothing Then dtr.Close()
        Exit Sub
ErrHandler2:
        MsgBox("Error at frmFormIIIB: checkFormIIIBChallanTable" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler1
    End Sub

    Private Sub butDelete1_Click(sender As System.Object, e As System.EventArgs) Handles butDelete1.Click
        ' Answering No leaves all three tables untouched. The prompt names the taxpayer and month
        ' so the user can see which return will go.
        If MsgBox("Do you want to Delete Return Cum Challan For - " & Me.txtTaxPayerName.Text & " for month of " & Me.cboMonths.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' Removes the key's rows from the main, computation and challan tables in that order. Each
        ' delete is a separate command, and the form is cleared only after all three have run.
        StrSql = "Delete From [FormIIIB] Where DeductorID =" & intDeductorId.ToString & " And FY =@FY And ReturnMonth=@ReturnMonth And ReturnType=@ReturnType And Branch=@Branch"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        AddFormKeyParameters(sqlCmdTPForms)
        sqlCmdTPForms.ExecuteNonQuery()
        sqlCmdTPForms = Nothing

        StrSql = "Delete From [FormIIIB_Computation] Where DeductorID =" & intDeductorId.ToString & " And FY =@FY And ReturnMonth=@ReturnMonth And ReturnType=@ReturnType And Branch=@Branch"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        AddFormKeyParameters(sqlCmdTPForms)
        sqlCmdTPForms.ExecuteNonQuery()
        sqlCmdTPForms = Nothing

        StrSql = "Delete From [FormIIIB_Challan] Where DeductorID =" & intDeductorId.ToString & " And FY =@FY And ReturnMonth=@ReturnMonth And ReturnType=@ReturnType And Branch=@Branch"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        AddFormKeyParameters(sqlCmdTPForms)
        sqlCmdTPForms.ExecuteNonQuery()
        sqlCmdTPForms = Nothing
        MsgBox("Form Deleted Successfully.", MsgBoxStyle.OkOnly)
        clearFormProfession()
    End Sub

    Private Sub butClose_Click(sender As System.Object, e As System.EventArgs) Handles butClose.Click
        Me.Close()
    End Sub

    Private Sub butMTR6_Click(sender As System.Object, e As System.EventArgs) Handles butMTR6.Click
        On Error GoTo ErrHandler
        ' The report is refused only when both conditions hold: the payroll module flag is off and
        ' the trial has expired.
        If blnPayRollModule = False And TrialVersionExpired = True Then
            MsgBox("Trail Version of Payroll Module is Expired.Contact Brightline Softworks Ltd.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim frmR As New frmRepPreview
        Cursor = Cursors.WaitCursor
        crChallanMTR6 = Nothing
        ' Each click builds a new report object before PopulateChalanMTR1 runs, so an earlier
        ' preview's report is not reused.
        crChallanMTR6 = New ChalanMTR1
        PopulateChalanMTR1()
        Dim myPageMargins As New PageMargins
        ' The margins read from the report are changed and then handed back through
        ' ApplyPageMargins. Only that call puts them on the report.
        myPageMargins = crChallanMTR6.PrintOptions.PageMargins
        myPageMargins.topMargin = 284
        myPageMargins.leftMargin = 284
        crChallanMTR6.PrintOptions.ApplyPageMargins(myPageMargins)
        frmR.crsReportViewer.ReportSource = crChallanMTR6
        frmR.Show()
' Reached on success and after a logged error alike, so the wait cursor is always reset.
ErrHandler1:
        Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        LogError(Err.Description, "frmFormIIIB - butMTR6_Click", True)
        Resume ErrHandler1
    End Sub

    ''' <summary>
    ''' Replaces this return's challan rows with the filled rows of the challan sheet, as
    ''' LoadChallan reads them back: 0 CIN, 1 amount, 2 payment date, 3 bank, 4 branch.
    ''' </summary>
    Private Sub SaveChallan()
        On Error GoTo Line1
        Dim cmd As SqlClient.SqlCommand
        Dim tran As SqlClient.SqlTransaction = Nothing
        ' Unlike the loader and the delete button, this statement takes the deductor id as
        ' @DeductorID, so the delete and every insert rely on AddFormKeyParameters adding that
        ' name as well.
        StrSql = "Delete From [FormIIIB_Challan] Where DeductorID = @DeductorID And FY = @FY And ReturnMonth = @ReturnMonth And ReturnType = @ReturnType And Branch = @Branch"
        ' The delete and all inserts share one transaction. A failure on any row rolls back the
        ' delete too, leaving the challans saved earlier in place.
        tran = cnTpForms.BeginTransaction()
        cmd = New SqlClient.SqlCommand(StrSql, cnTpForms, tran)
        AddFormKeyParameters(cmd)
        cmd.ExecuteNonQuery()

        StrSql = "Insert Into [FormIIIB_Challan] (DeductorID,FY,ReturnMonth,ReturnType,Branch,CIN,Amt,PaymentDate,BankName,BranchName) " & _
                 "Values (@DeductorID,@FY,@ReturnMonth,@ReturnType,@Branch,@CIN,@Amt,@PaymentDate,@BankName,@BranchName)"
        ' NonEmptyRowCount bounds the loop at the last used row, and blank rows in between are
        ' skipped by the test below. A row with no CIN and amount 500 is saved, and so is a row
        ' with a CIN and amount 0; only a row with no CIN and amount 0 is skipped.
        For iRow As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' Rows with neither a CIN nor an amount are blank entry rows.
            If Trim(sprChallan_Sheet1.Cells(iRow, 0).Text) = "" And Val(sprChallan_Sheet1.Cells(iRow, 1).Text) = 0 Then Continue For
            ' A new command is built for each row so its parameters are added once. Each one is
            ' given the open transaction, which SqlClient requires for commands on a connection
            ' that has one.
            cmd = New SqlClient.SqlCommand(StrSql, cnTpForms, tran)
            AddFormKeyParameters(cmd)
            cmd.Parameters.AddWithValue("@CIN", sprChallan_Sheet1.Cells(iRow, 0).Text)
            cmd.Parameters.AddWithValue("@Amt", Val(sprChallan_Sheet1.Cells(iRow, 1).Text))
            cmd.Parameters.AddWithValue("@PaymentDate", sprChallan_Sheet1.Cells(iRow, 2).Text)
            cmd.Parameters.AddWithValue("@BankName", sprChallan_Sheet1.Cells(iRow, 3).Text)
            cmd.Parameters.AddWithValue("@BranchName", sprChallan_Sheet1.Cells(iRow, 4).Text)
            cmd.ExecuteNonQuery()
        Next iRow
        ' Clearing tran after the commit keeps the handler below from rolling back work that is
        ' already committed.
        tran.Commit()
        tran = Nothing

ExitPath:
        StrSql = Nothing
        Exit Sub
Line1:
        ' SqlTransaction.Connection becomes Nothing once the transaction has ended, so the
        ' rollback is attempted only on a transaction that is still live.
        If Not tran Is Nothing AndAlso Not tran.Connection Is Nothing Then tran.Rollback()
        MsgBox("Error at frmFormIIIB : SaveChallan " & vbCrLf & Err.Description, vbInformation)
        Resume ExitPath
    End Sub

    Private Sub butSave1_Click(sender As System.Object, e As System.EventArgs) Handles butSave1.Click
        ' Without a year and a month there is no key to save under, so the click does nothing and
        ' shows no message.
        If cboFY.SelectedIndex = -1 Or cboMonths.SelectedIndex = -1 Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' Each part reports its own failure, so a failed part does not stop the others.
        SaveMainForm()
        SaveComputation()
        SaveChallan()
        Cursor = Cursors.Default
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboBranch.SelectedIndexChanged, cboReturnType.SelectedIndexChanged
        ' Branch and return type are part of the return's key, so the return of the new key is
        ' loaded. During form load the month selection loads it once.
        If blnFormLoad = True Or CType(sender, ComboBox).SelectedIndex = -1 Then Exit Sub
        cboMonths_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Counts the employees of each slab in every salary month of the year that falls in the
    ''' period shown, by the PT-applicable heads that cboFY gathers, as frmFormProfessionTax fills
    ''' its return.
    ''' Each count written totals the tax through sprComputation_Sheet1_CellChanged.
    ''' </summary>
    Private Sub btnFillFromSalary_Click(sender As System.Object, e As System.EventArgs) Handles btnFillFromSalary.Click
        If cboFY.SelectedIndex = -1 Then Exit Sub
        If Not IsDate(mskPeriodFrom.Text) Or Not IsDate(mskPeriodTo.Text) Then
            MsgBox("Give the period of the return.", MsgBoxStyle.Information) : Exit Sub
        End If
        If Trim(strPTApplicableAllowance) = "" Then
            MsgBox("No salary head of " & cboFY.Text & " is marked PT applicable in the salary structure.", MsgBoxStyle.Information) : Exit Sub
        End If
        Try
            ' Row r counts salaries above dblSlabs(r) and up to dblSlabs(r + 1); row 5 has no
            ' upper bound. For example, 2500 falls in row 0, 2501 in row 1 and 10001 in row 5,
            ' while 0 or less is counted in no row.
            Dim dblSlabs() As Double = {0, 2500, 3500, 5000, 7500, 10000}
            For intMonth As Integer = 0 To 11
                ' The year comes from the first four characters of cboFY. With "2014-15", intMonth
                ' 0 is 1 Apr 2014 and intMonth 11 is 1 Mar 2015. A month is skipped when its first
                ' day lies outside the period, so a period starting 15 Apr leaves April out.
                Dim dtReturnMonth As Date = New Date(CInt(Microsoft.VisualBasic.Left(cboFY.Text, 4)), 4, 1).AddMonths(intMonth)
                If dtReturnMonth < CDate(mskPeriodFrom.Text) Or dtReturnMonth > CDate(mskPeriodTo.Text) Then Continue For
                Dim dt As New DataTable
                ' strPTApplicableAllowance becomes the selected expression, yielding one PTSalary
                ' per salary row. Employees flagged DoNotComputePT are left out. The branch filter
                ' applies only when an entry after the first is chosen; otherwise @Branch is
                ' supplied but unused.
                Dim da As New SqlClient.SqlDataAdapter("Select " & strPTApplicableAllowance & " As PTSalary From [Monthly Salary Details] Where DeductorAssesseeNo=@AssesseeNo And FY=@FY And Upper(SalMonth)=@SalMonth And EmployeeID In (Select EmployeeID From [EmployeeInfo] Where DeductorId=@DeductorId And (DoNotComputePT Is Null Or DoNotComputePT=0)" & IIf(cboBranch.SelectedIndex > 0, " And Upper(Branch)=@Branch", "") & ")", cnTpForms)
                da.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                da.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFY.Text, 4))
                ' The month name comes from cboMonths by position, so item n must be the nth month
                ' from April. The name is compared with Upper(SalMonth), so it matches only if the
                ' item text is upper case.
                da.SelectCommand.Parameters.AddWithValue("@SalMonth", cboMonths.Items(intMonth).ToString)
                da.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
                da.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
                da.Fill(dt)
                ' Only months inside the period are written; the other columns keep whatever
                ' counts they already had. February, intMonth 10, lands in column 2 + 11 = 13.
                For intRow As Integer = 0 To 5
                    ' Column 2 is March, the year's last salary month; April is column 3.
                    sprComputation_Sheet1.Cells(intRow, 2 + (intMonth + 1) Mod 12).Value = dt.Select("PTSalary > " & dblSlabs(intRow) & IIf(intRow < 5, " And PTSalary <= " & dblSlabs(Math.Min(intRow + 1, 5)), "")).Length
                Next
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmFormIIIB - btnFillFromSalary_Click", True)
        End Try
    End Sub

    Private Sub sprComputation_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprComputation_Sheet1.CellChanged
        ' Only the month columns, 2 (March) to 13 (February), hold employee counts; the totals
        ' written below are in columns 14 and 15, so writing them does not come back here.
        If e.Row < 0 Or e.Row > 5 Or e.Column < 2 Or e.Column > 13 Then Exit Sub
        Dim dblEmployees As Double = 0
        Dim dblTax As Double = 0
        ' Recomputes the whole changed row from its twelve month cells rather than adjusting by
        ' the difference, so any month edit gives the same totals. For row 5 with 10 employees in
        ' every month, the tax is 11 × 10 × 200 + 10 × 300 = 25000.
        For intCol As Integer = 2 To 13
            Dim dblCount As Double = Val(sprComputation_Sheet1.Cells(e.Row, intCol).Text)
            dblEmployees = dblEmployees + dblCount
            ' The rate column gives the tax per employee per month. The top slab pays 200, and
            ' 300 in February; the first slab is Nil, and the 5000 to 7500 slab is Nil after July
            ' 2014.
            Select Case e.Row
                ' Rows 0 and 3 add no tax whatever their rate column says, but their employees
                ' still count in column 14.
                Case 0, 3
                Case 5
                    dblTax = dblTax + dblCount * IIf(intCol = 13, 300, 200)
                Case Else
                    ' Example: a rate of 175 with 10 employees in each of the twelve months gives
                    ' 120 employees and 21000 tax.
                    dblTax = dblTax + dblCount * Val(sprComputation_Sheet1.Cells(e.Row, 1).Text)
            End Select
        Next
        sprComputation_Sheet1.Cells(e.Row, 14).Value = dblEmployees
        sprComputation_Sheet1.Cells(e.Row, 15).Value = dblTax
        ' The total is summed again from column 15 of all six rows, so rows not edited this time
        ' still count. Writing it raises the net payable handler.
        Dim dblTotalTax As Double = 0
        For intRow As Integer = 0 To 5
            dblTotalTax = dblTotalTax + Val(sprComputation_Sheet1.Cells(intRow, 15).Value)
        Next
        txtTotalTaxPayable.Text = dblTotalTax
    End Sub

    ''' <summary>
    ''' The return adds the difference amount, interest, penalty and late fee to the tax payable and
    ''' takes off the excess paid; the balance is what is left after the amount already paid, a
    ''' minus balance being a refund. Writing the net amount raises this again once, and it stops
    ''' there because setting the same text raises no TextChanged.
    ''' </summary>
    Private Sub txtTotalTaxPayable_TextChanged(sender As Object, e As System.EventArgs) Handles txtTotalTaxPayable.TextChanged, txtDifferencePaid.TextChanged, txtInterestAmount.TextChanged, txtPenalty.TextChanged, txtLateFee.TextChanged, txtExcessPaid.TextChanged, txtNetPayable.TextChanged, txtAmtAlreadyPaid.TextChanged
        ' Example: total 1000, difference 0, interest 50, penalty 0, late fee 100 and excess 200
        ' give a net of 950. With 1000 already paid, the balance is -50. Blank or non-numeric text
        ' counts as 0 through Val.
        txtNetPayable.Text = Val(txtTotalTaxPayable.Text) + Val(txtDifferencePaid.Text) + Val(txtInterestAmount.Text) + Val(txtPenalty.Text) + Val(txtLateFee.Text) - Val(txtExcessPaid.Text)
        txtBalanceOrRefund.Text = Val(txtNetPayable.Text) - Val(txtAmtAlreadyPaid.Text)
    End Sub
End Class
