''' <summary>
''' Keeps one ESIC Form 5A statement per deductor, financial year and month, split between a header
''' table and a detail table, and edits it through text boxes and a spread grid of advance-payment
''' rows. Choosing a month clears the fields, works out the period end date, empties the grid below
''' row 0 and reloads any stored statement. Edits in grid columns 1, 3 and 4 recompute the matching
''' totals. Save and delete act on the rows keyed by intDeductorAssesseeNo and the chosen FY and
''' month through the shared cnTpForms connection and StrSql string. Preview and print both build
''' the shared crForm5AESIC through PopulateForm5A first.
''' </summary>
Public Class frmForm5A
    Private Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.Click
        SaveForm5AInfo()
    End Sub
    ''' <summary>
    ''' Replaces the stored statement rather than updating it: the header row and then the detail
    ''' rows for the same key are deleted and written again, all inside one transaction, so a reader
    ''' never sees a half-written statement.
    ''' </summary>
    Private Sub SaveForm5AInfo()
        StrSql = "DELETE FROM dbo.[Form5A_ESIC] WHERE AssesseeNo=" & intDeductorAssesseeNo.ToString & " and FY=@FY and ESICMonth=@ESICMonth"

        ' LoadForm5AInfo and btnDelete_Click do not open the connection, so on the save path this
        ' is where it gets opened, and it is left open afterwards.
        If cnTpForms.State = ConnectionState.Closed Then cnTpForms.Open()
        Dim Tran As SqlClient.SqlTransaction = cnTpForms.BeginTransaction()
        Try
        Dim Cmd As New SqlClient.SqlCommand(StrSql, cnTpForms, Tran)
        Cmd.Parameters.AddWithValue("@FY", cboFY.Text)
        Cmd.Parameters.AddWithValue("@ESICMonth", cboMonth.Text)
        ' Running the delete first makes the insert below the only header row for this key, so
        ' saving twice leaves one row, not two.
        Cmd.ExecuteScalar()
        StrSql = "INSERT INTO dbo.[Form5A_ESIC] (FY,ESICMonth,TotContrAmt,Comprising,EmployerShare, Place,Date,DuePeriod,AmtPaidInAdvance,Balance,AssesseeNo)" & _
            "VALUES (@FY,@ESICMonth,@TotContrAmt,@Comprising," & _
            "@EmployerShare,@Place,@Date,@DuePeriod, " & _
            "@AmtPaidInAdvance,@Balance," & intDeductorAssesseeNo.ToString & ")"
        Cmd = New SqlClient.SqlCommand(StrSql, cnTpForms, Tran)
        Cmd.Parameters.AddWithValue("@FY", cboFY.Text)
        Cmd.Parameters.AddWithValue("@ESICMonth", cboMonth.Text)
        Cmd.Parameters.AddWithValue("@TotContrAmt", txtTotContrAmt.Text)
        Cmd.Parameters.AddWithValue("@Comprising", txtComprising.Text)
        Cmd.Parameters.AddWithValue("@EmployerShare", txtEmployerShare.Text)
        Cmd.Parameters.AddWithValue("@Place", txtPlace.Text)
        Cmd.Parameters.AddWithValue("@Date", mskDate.Text)
        Cmd.Parameters.AddWithValue("@DuePeriod", txtTotContrPeriod.Text)
        Cmd.Parameters.AddWithValue("@AmtPaidInAdvance", txtTotAdvPaid.Text)
        Cmd.Parameters.AddWithValue("@Balance", txtBalance.Text)
        Cmd.ExecuteScalar()

        ' This command starts as the detail delete, and the loop appends one INSERT per grid row
        ' to the same text, so the whole batch runs in a single round trip and shares the @FY and
        ' @ESICMonth parameters.
        StrSql = "DELETE FROM dbo.[Form5A_ESIC_Details] WHERE AssesseeNo=" & intDeductorAssesseeNo.ToString & " and FY=@FY and ESICMonth=@ESICMonth"
        Cmd = New SqlClient.SqlCommand(StrSql, cnTpForms, Tran)
        Cmd.Parameters.AddWithValue("@FY", cboFY.Text)
        Cmd.Parameters.AddWithValue("@ESICMonth", cboMonth.Text)
        ' Each row gets its own parameter names, suffixed with the row index: with two rows the
        ' batch uses @AdvPayment0 and @AdvPayment1, and so on. Row 0 is saved like any other row.
        ' When the grid is empty, the loop adds nothing and only the delete runs.
        For i As Integer = 0 To SprAdvancePayment_Sheet1.NonEmptyRowCount - 1
            StrSql = StrSql & vbCrLf & "INSERT INTO dbo.[Form5A_ESIC_Details] (FY,ESICMonth,AdvPayment,Amt1,ContrPaidDetails,Amt2, Balance,AssesseeNo)" & _
            "VALUES (@FY,@ESICMonth,@AdvPayment" & i & ",@Amt1" & i & ", " & _
            "@ContrPaidDetails" & i & ",@Amt2" & i & ", @Balance" & i & "," & intDeductorAssesseeNo.ToString & ")"
            Cmd.Parameters.AddWithValue("@AdvPayment" & i, SprAdvancePayment_Sheet1.Cells(i, 0).Text)
            Cmd.Parameters.AddWithValue("@Amt1" & i, SprAdvancePayment_Sheet1.Cells(i, 1).Text)
            Cmd.Parameters.AddWithValue("@ContrPaidDetails" & i, SprAdvancePayment_Sheet1.Cells(i, 2).Text)
            Cmd.Parameters.AddWithValue("@Amt2" & i, SprAdvancePayment_Sheet1.Cells(i, 3).Text)
            Cmd.Parameters.AddWithValue("@Balance" & i, SprAdvancePayment_Sheet1.Cells(i, 4).Text)
        Next
        ' The parameters were added while the text was still only the delete, so the final text
        ' has to be assigned here before the batch runs.
        Cmd.CommandText = StrSql
        Cmd.ExecuteScalar()
        Tran.Commit()
        Catch
            ' Any failure in the three commands undoes the deletes as well, so the old statement
            ' survives. The rethrow passes the error to the caller.
            Tran.Rollback()
            Throw
        End Try

    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = My.Forms.frmTaxProMainForm

        ' These two buttons have no Handles clause, so this wiring is their only link to the
        ' handlers. Adding Handles as well would make each click run twice.
        AddHandler btnPreview.Click, AddressOf btnPreview_Click
        AddHandler cmdbulkPrint.Click, AddressOf cmdbulkPrint_Click
    End Sub
    ''' <summary>
    ''' The order matters. The FY list must be filled before either combo index is set, because
    ''' setting cboMonth.SelectedIndex raises cboMonth_SelectedIndexChanged, which reads
    ''' cboFY.SelectedItem and loads the stored statement.
    ''' </summary>
    Private Sub frmForm5A_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadStyle()
        cboFY.Items.AddRange(My.Forms.frmOrganisationIndex.FinancialYearRange)
        cboFY.SelectedIndex = 0
        cboMonth.SelectedIndex = 0
        ' This runs after the month change has already cleared the fields and loaded any stored
        ' record, so the date box ends up showing the current date.
        mskDate.Text = Now
        txtDesignation.Text = My.Forms.frmOrganisationIndex.txtDesignation.Text
    End Sub
    ''' <summary>
    ''' Fills the header boxes from the first matching header row, if one exists, and writes the
    ''' detail rows into the grid starting at row 0, in the order the reader returns them. It
    ''' assumes cnTpForms is already open.
    ''' </summary>
    Private Sub LoadForm5AInfo()
        StrSql = "SELECT *FROM dbo.[Form5A_ESIC] WHERE AssesseeNo=" & intDeductorAssesseeNo.ToString & "and FY=@FY and ESICMonth=@ESICMonth"

        Dim Cmd As New SqlClient.SqlCommand(StrSql, cnTpForms)
        Cmd.Parameters.AddWithValue("@FY", cboFY.Text)
        Cmd.Parameters.AddWithValue("@ESICMonth", cboMonth.Text)
        Dim dr As SqlClient.SqlDataReader = Cmd.ExecuteReader()

        If dr.HasRows Then
            dr.Read()
            txtTotContrAmt.Text = dr.Item("TotContrAmt").ToString
            txtComprising.Text = dr.Item("Comprising").ToString
            txtEmployerShare.Text = dr.Item("EmployerShare").ToString
            txtPlace.Text = dr.Item("Place").ToString
            mskDate.Text = dr.Item("Date").ToString
            txtTotContrPeriod.Text = dr.Item("DuePeriod").ToString
            txtTotAdvPaid.Text = dr.Item("AmtPaidInAdvance").ToString
            txtBalance.Text = dr.Item("Balance").ToString
        End If
        ' The first reader must be closed before the second ExecuteReader on the same connection,
        ' since ADO.NET allows only one open reader per connection unless multiple active result
        ' sets are enabled.
        dr.Close()
        StrSql = "SELECT * FROM dbo.[Form5A_ESIC_Details] WHERE AssesseeNo=" & intDeductorAssesseeNo.ToString & "and FY=@FY and ESICMonth=@ESICMonth"

        Dim Cmd1 As New SqlClient.SqlCommand(StrSql, cnTpForms)
        Cmd1.Parameters.AddWithValue("@FY", cboFY.Text)
        Cmd1.Parameters.AddWithValue("@ESICMonth", cboMonth.Text)
        dr = Cmd1.ExecuteReader()
        ' i counts the rows read, so the nth detail row lands in grid row n-1. Grid rows beyond
        ' the stored ones keep whatever the caller left there.
        Dim i As Integer = 0
        With dr
            Do While dr.Read()

                SprAdvancePayment_Sheet1.Cells(i, 0).Text = .Item("AdvPayment")
                SprAdvancePayment_Sheet1.Cells(i, 1).Text = .Item("Amt1")
                SprAdvancePayment_Sheet1.Cells(i, 2).Text = .Item("ContrPaidDetails")
                SprAdvancePayment_Sheet1.Cells(i, 3).Text = .Item("Amt2")
                SprAdvancePayment_Sheet1.Cells(i, 4).Text = .Item("Balance")
                i = i + 1
            Loop
            .Close()
        End With


    End Sub
    ''' <summary>
    ''' Recomputes a total from scratch whenever a cell changes: column 1 feeds txtTotal1, column 3
    ''' feeds txtTotal2 and column 4 feeds txtBalance. For example, if rows 1 and 2 hold 100 and 50
    ''' in column 1, txtTotal1 goes 0, 100, 150. Changes in row 0 are ignored, and the sums start at
    ''' row 1, so row 0 never counts.
    ''' </summary>
    Private Sub SprAdvancePayment_Change(sender As System.Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles SprAdvancePayment.Change
        If e.Column = 1 And e.Row > 0 Then
            txtTotal1.Text = 0
            ' The total text box doubles as the running accumulator, so each pass converts its
            ' text back to Double before adding the next cell value.
            For i As Integer = 1 To SprAdvancePayment_Sheet1.NonEmptyRowCount - 1
                txtTotal1.Text = CDbl(txtTotal1.Text) + SprAdvancePayment_Sheet1.Cells(i, 1).Value
            Next
        ElseIf e.Column = 3 And e.Row > 0 Then
            txtTotal2.Text = 0
            For i As Integer = 1 To SprAdvancePayment_Sheet1.NonEmptyRowCount - 1
                txtTotal2.Text = CDbl(txtTotal2.Text) + SprAdvancePayment_Sheet1.Cells(i, 3).Value
            Next
        End If
        If e.Column = 4 And e.Row > 0 Then
            txtBalance.Text = 0
            For i As Integer = 1 To SprAdvancePayment_Sheet1.NonEmptyRowCount - 1
                txtBalance.Text = CDbl(txtBalance.Text) + SprAdvancePayment_Sheet1.Cells(i, 4).Value
            Next
        End If


    End Sub

    ''' <summary>
    ''' Removes the header and detail rows for the chosen FY and month in one two-statement batch.
    ''' It runs without a transaction and leaves the fields on screen as they are.
    ''' </summary>
    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        StrSql = "DELETE FROM dbo.[Form5A_ESIC] WHERE AssesseeNo=" & intDeductorAssesseeNo.ToString & "and FY=@FY and ESICMonth=@ESICMonth"
        StrSql = StrSql & vbCrLf & "DELETE FROM dbo.[Form5A_ESIC_Details] WHERE AssesseeNo=" & intDeductorAssesseeNo.ToString & "and FY=@FY and ESICMonth=@ESICMonth"
        Dim Cmd As New SqlClient.SqlCommand(StrSql, cnTpForms)
        Cmd.Parameters.AddWithValue("@FY", cboFY.Text)
        Cmd.Parameters.AddWithValue("@ESICMonth", cboMonth.Text)
        Cmd.ExecuteScalar()
    End Sub
    Private Sub LoadStyle()
        ' The colours and images are applied only when the theme flag is set. The background
        ' images are borrowed from buttons on frmAttaindenceRegForm, so that form's instance
        ' supplies them.
        If blnApplyColorTheme = True Then
            Panel2.BackColor = Color.BlueViolet
            Panel2.BackgroundImageLayout = ImageLayout.Stretch
            Panel2.BackgroundImage = My.Forms.frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Me.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button5.BackgroundImage
            Me.BackColor = Color.GhostWhite
            Me.ForeColor = Color.BlueViolet

            btnSave.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button6.BackgroundImage
            btnSave.BackgroundImageLayout = ImageLayout.Stretch
            btnSave.ForeColor = Color.BlueViolet
            btnSave.BackColor = Color.GhostWhite

            btnDelete.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button6.BackgroundImage
            btnDelete.BackgroundImageLayout = ImageLayout.Stretch
            btnDelete.ForeColor = Color.BlueViolet
            btnDelete.BackColor = Color.GhostWhite

            cmdbulkPrint.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button6.BackgroundImage
            cmdbulkPrint.BackgroundImageLayout = ImageLayout.Stretch
            cmdbulkPrint.ForeColor = Color.BlueViolet
            cmdbulkPrint.BackColor = Color.GhostWhite

            btnPreview.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button6.BackgroundImage
            btnPreview.BackgroundImageLayout = ImageLayout.Stretch
            btnPreview.ForeColor = Color.BlueViolet
            btnPreview.BackColor = Color.GhostWhite

            btnClose.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImageLayout = ImageLayout.Stretch
            btnClose.ForeColor = Color.BlueViolet
            btnClose.BackColor = Color.GhostWhite

        End If
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs for each month choice, including the one made in frmForm5A_Load. It clears the header
    ''' fields, sets mskPeriod to the last day of the month, clears the grid data below row 0 and
    ''' reloads the stored statement.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        ClearForm()
        ' April to December take their year from the first four characters of the FY item, and
        ' January to March take it from the last four, so the period falls in the right calendar
        ' year of the financial year.
        If cboMonth.Text = "APR" Then
            mskPeriod.Text = "30/04/" & Strings.Left(CStr(cboFY.SelectedItem), 4)
        ElseIf cboMonth.Text = "MAY" Then
            mskPeriod.Text = "31/05/" & Strings.Left(CStr(cboFY.SelectedItem), 4)
        ElseIf cboMonth.Text = "JUN" Then
            mskPeriod.Text = "30/06/" & Strings.Left(CStr(cboFY.SelectedItem), 4)
        ElseIf cboMonth.Text = "JUL" Then
            mskPeriod.Text = "31/07/" & Strings.Left(CStr(cboFY.SelectedItem), 4)
        ElseIf cboMonth.Text = "AUG" Then
            mskPeriod.Text = "31/08/" & Strings.Left(CStr(cboFY.SelectedItem), 4)
        ElseIf cboMonth.Text = "SEP" Then
            mskPeriod.Text = "30/09/" & Strings.Left(CStr(cboFY.SelectedItem), 4)
        ElseIf cboMonth.Text = "OCT" Then
            mskPeriod.Text = "31/10/" & Strings.Left(CStr(cboFY.SelectedItem), 4)
        ElseIf cboMonth.Text = "NOV" Then
            mskPeriod.Text = "30/11/" & Strings.Left(CStr(cboFY.SelectedItem), 4)
        ElseIf cboMonth.Text = "DEC" Then
            mskPeriod.Text = "31/12/" & Strings.Left(CStr(cboFY.SelectedItem), 4)
        ElseIf cboMonth.Text = "JAN" Then
            mskPeriod.Text = "31/01/" & Strings.Right(CStr(cboFY.SelectedItem), 4)

        ElseIf cboMonth.Text = "FEB" Then
            ' February ends on the 29th only when the year taken from the end of the FY item is a
            ' leap year, and on the 28th otherwise.
            If Date.IsLeapYear(CLng(Strings.Right(CStr(cboFY.SelectedItem), 4))) = True Then
                mskPeriod.Text = "29/02/" & Strings.Right(CStr(cboFY.SelectedItem), 4)
            Else
                mskPeriod.Text = "28/02/" & Strings.Right(CStr(cboFY.SelectedItem), 4)
            End If

        ElseIf cboMonth.Text = "MAR" Then
            mskPeriod.Text = "31/03/" & Strings.Right(CStr(cboFY.SelectedItem), 4)
        End If
        ' The clear starts at row 1 and, with the last argument True, removes data only, so row 0
        ' and the cell formatting survive the month change.
        SprAdvancePayment_Sheet1.ClearRange(1, 0, SprAdvancePayment_Sheet1.RowCount - 1, SprAdvancePayment_Sheet1.ColumnCount, True)
        LoadForm5AInfo()
    End Sub

    ''' <summary>
    ''' Same recomputation as SprAdvancePayment_Change, driven by the sheet's CellChanged event, so
    ''' the totals also follow changes that reach the sheet without going through the control's
    ''' Change event.
    ''' </summary>
    Private Sub SprAdvancePayment_Sheet1_CellChanged(sender As System.Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles SprAdvancePayment_Sheet1.CellChanged
        If e.Column = 1 And e.Row > 0 Then
            txtTotal1.Text = 0
            For i As Integer = 1 To SprAdvancePayment_Sheet1.NonEmptyRowCount - 1
                txtTotal1.Text = CDbl(txtTotal1.Text) + SprAdvancePayment_Sheet1.Cells(i, 1).Value
            Next
        ElseIf e.Column = 3 And e.Row > 0 Then
            txtTotal2.Text = 0
            For i As Integer = 1 To SprAdvancePayment_Sheet1.NonEmptyRowCount - 1
                txtTotal2.Text = CDbl(txtTotal2.Text) + SprAdvancePayment_Sheet1.Cells(i, 3).Value
            Next
        End If
        If e.Column = 4 And e.Row > 0 Then
            txtBalance.Text = 0
            For i As Integer = 1 To SprAdvancePayment_Sheet1.NonEmptyRowCount - 1
                txtBalance.Text = CDbl(txtBalance.Text) + SprAdvancePayment_Sheet1.Cells(i, 4).Value
            Next
        End If

    End Sub
    ''' <summary>
    ''' Clears the header text boxes and totals but not the grid. The callers clear the grid
    ''' separately when they need to.
    ''' </summary>
    Private Sub ClearForm()
        txtTotContrAmt.Text = ""
        txtComprising.Text = ""
        txtEmployerShare.Text = ""
        txtPlace.Text = ""
        mskDate.Text = "__/__/"
        txtTotContrPeriod.Text = ""
        txtTotAdvPaid.Text = ""
        txtBalance.Text = ""
        txtTotal1.Text = ""
        txtTotal2.Text = ""
    End Sub

    Private Sub cboFY_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboFY.SelectedIndexChanged

    End Sub

    Private Sub Label13_Click(sender As System.Object, e As System.EventArgs) Handles Label13.Click

    End Sub

    Private Sub Label14_Click(sender As System.Object, e As System.EventArgs) Handles Label14.Click

    End Sub

    Private Sub txtRupees_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRupees.TextChanged

    End Sub

    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click

    End Sub
    Private Sub SprAdvancePayment_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles SprAdvancePayment.KeyDown

        ' Any error raised by the search helper is swallowed here, so a failed search never
        ' reaches the user.
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                SearchInSpreadSheet(SprAdvancePayment, 70)
            End If
        End If
        ' Like the Ctrl+F branch, this one needs Ctrl, so a plain N is left to the cell.
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.N Then
            SearchInSpreadSheet(SprAdvancePayment, 78)
        End If
    End Sub
    ''' <summary>
    ''' Builds crForm5AESIC from the statement on screen: the header fields as text objects and the
    ''' grid rows, Opening Balance row included, as its data. Refused, as in the other ESIC forms,
    ''' when the licence is not LIC_VER and the trial has expired.
    ''' </summary>
    Private Function PopulateForm5A() As Boolean
        If LicenseType <> License_Type.LIC_VER And TrialVersionExpired = True Then
            MsgBox("Trail Version Expired.Contact Contoso Softech Pvt. Ltd.", MsgBoxStyle.Information)
            Return False
        End If
        ' crForm5AESIC is shared with btnPreview_Click and cmdbulkPrint_Click, which use whatever
        ' this call last built. Each call replaces the previous report object.
        crForm5AESIC = New Form5AESIC
        SetCrText(crForm5AESIC, "txtFY", cboFY.Text)
        SetCrText(crForm5AESIC, "txtMonth", cboMonth.Text)
        SetCrText(crForm5AESIC, "txtPeriod", mskPeriod.Text)
        SetCrText(crForm5AESIC, "txtTotContrAmt", txtTotContrAmt.Text)
        SetCrText(crForm5AESIC, "txtEmployerShare", txtEmployerShare.Text)
        SetCrText(crForm5AESIC, "txtComprising", txtComprising.Text)
        SetCrText(crForm5AESIC, "txtTotal1", txtTotal1.Text)
        SetCrText(crForm5AESIC, "txtTotal2", txtTotal2.Text)
        SetCrText(crForm5AESIC, "txtRupees", txtRupees.Text)
        SetCrText(crForm5AESIC, "txtTotContrPeriod", txtTotContrPeriod.Text)
        SetCrText(crForm5AESIC, "txtTotAdvPaid", txtTotAdvPaid.Text)
        SetCrText(crForm5AESIC, "txtBalance", txtBalance.Text)
        SetCrText(crForm5AESIC, "txtPlace", txtPlace.Text)
        SetCrText(crForm5AESIC, "txtDate", mskDate.Text)
        SetCrText(crForm5AESIC, "txtSignature", txtSignature.Text)
        SetCrText(crForm5AESIC, "txtDesignation", txtDesignation.Text)

        ' The columns carry the names SaveForm5AInfo stores them under in Form5A_ESIC_Details.
        Dim dtAdvance As New DataTable("Form5A_ESIC_Details")
        dtAdvance.Columns.Add("AdvPayment") : dtAdvance.Columns.Add("Amt1") : dtAdvance.Columns.Add("ContrPaidDetails")
        dtAdvance.Columns.Add("Amt2") : dtAdvance.Columns.Add("Balance")
        ' The data table starts at row 0, unlike the on-screen totals, and each column added by
        ' name alone is a String column holding the cell text as shown.
        For i As Integer = 0 To SprAdvancePayment_Sheet1.NonEmptyRowCount - 1
            dtAdvance.Rows.Add(SprAdvancePayment_Sheet1.Cells(i, 0).Text, SprAdvancePayment_Sheet1.Cells(i, 1).Text, SprAdvancePayment_Sheet1.Cells(i, 2).Text, SprAdvancePayment_Sheet1.Cells(i, 3).Text, SprAdvancePayment_Sheet1.Cells(i, 4).Text)
        Next
        crForm5AESIC.SetDataSource(dtAdvance)
        Return True
    End Function

    ''' <summary>
    ''' Joined in New. Shows the statement of the chosen FY and month in the report viewer.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' A False result means the licence check refused and has already shown its message, so
            ' the handler stops there. The Finally block still restores the cursor.
            If Not PopulateForm5A() Then Exit Sub
            ' Each click opens a new preview window, titled with the chosen month and FY.
            Dim frmPreview As New frmRepPreview : frmPreview.Text = "Form No.5A Preview For - " & cboMonth.Text & " " & cboFY.Text
            frmPreview.crsReportViewer.ReportSource = crForm5AESIC
            frmPreview.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Joined in New. frmPrint prints crForm5AESIC with the margins it keeps for Form 5A.
    ''' </summary>
    Private Sub cmdbulkPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not PopulateForm5A() Then Exit Sub
            ' bytePrintForm is set before the print form opens, so the choice of Form 5A is
            ' already in place when frmPrint.Show runs.
            bytePrintForm = Print_Forms.Form_5AESIC
            frmPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "cmdbulkPrint_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
