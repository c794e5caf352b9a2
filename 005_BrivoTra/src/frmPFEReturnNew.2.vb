' Keeps the monthly PF ECR rows for one deductor, financial year and month in two grids. Regular
' ECR rows go to table PFUANECR and arrear rows go to PFUANArrearECR; cboECRType chooses which
' grid is shown and loaded. On load the form fills the year and month combos, creates both tables
' if needed, and reads a branch contribution rate. Saving deletes the chosen month's rows and
' inserts the grid again. All SQL runs on the shared connection cnTpForms, filtered by
' intDeductorId and the two combos, so that connection must already be open before any of these
' methods run.
Imports BrivoTra.TPFormMain
Partial Public Class frmPFEReturnNew
    Inherits System.Windows.Forms.Form

    Dim strPFApplicableAllowance As String = String.Empty
    Dim MsgStatus As Boolean = False
    Dim dsDedPFDet As New DataSet
    Dim daDedPFDet As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Default rate of 12, which the Load handler replaces with the rate on the PF master row that
    ''' has no PFState. If that row's rate is DBNull, the value stays 12.
    ''' </summary>
    Dim dblBranchPFContributionRate As Double = 12

    ''' <summary>
    ''' Makes the form an MDI child of frmTaxProMainForm. That form's width is later used to size
    ''' the ECR groups.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Creates the two ECR tables that the load and save methods query. It runs on every form load.
    ''' </summary>
    Private Sub UpdateTableInfo()
        Dim cmdPF As New SqlClient.SqlCommand
        ' If a table already exists, its CREATE TABLE fails and execution moves on, so repeated
        ' calls do no harm. As a result, a column added to this script never reaches a database
        ' that already has the table. Any other error, such as a closed connection, is also
        ' ignored here.
        On Error Resume Next
        StrSql = "CREATE TABLE [dbo].[PFUANECR](" & _
                 "	[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                 "[DeductorID] [bigint] NULL," & _
                 "	[FY] [nvarchar](10) NULL," & _
                 "	[ECRMonth] [nvarchar](50) NULL," & _
                 "	[UAN] [nvarchar](20) NULL," & _
                 "	[EmployeeName] [nvarchar](max) NULL," & _
                 "	[GrossWages] [bigint] NULL," & _
                 "	[EPFWages] [bigint] NULL," & _
                 "	[EPSWages] [bigint] NULL," & _
                 "	[EDLIWages] [bigint] NULL," & _
                 "	[EmployeeShareRemitted] [bigint] NULL," & _
                 "	[EPSContributionRemitted] [bigint] NULL," & _
                 "	[EmployerShareRemitted] [bigint] NULL," & _
                 "	[NCPDays] [bigint] NULL," & _
                 "	[Refunds] [bigint] NULL," & _
                 " CONSTRAINT [PK_PFUANECR] PRIMARY KEY CLUSTERED " & _
                 "(" & _
                 "	[ID] ASC" & _
                 ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                 ") ON [PRIMARY]"
        cmdPF = New SqlClient.SqlCommand(StrSql, cnTpForms)
        cmdPF.ExecuteNonQuery()
        cmdPF = Nothing
        ' Arrear ECRMonth is nvarchar(10), while PFUANECR allows 50. The three-letter month codes
        ' fit either column.
        StrSql = "CREATE TABLE [dbo].[PFUANArrearECR](" & _
                 "	[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                 "[DeductorID] [bigint] NULL," & _
                 "	[FY] [nvarchar](10) NULL," & _
                 "	[ECRMonth] [nvarchar](10) NULL," & _
                 "	[UAN] [nvarchar](20) NULL," & _
                 "	[EmployeeName] [nvarchar](max) NULL," & _
                 "	[ArrearEPFWages] [bigint] NULL," & _
                 "	[ArrearEPSWages] [bigint] NULL," & _
                 "	[ArrearEDLIWages] [bigint] NULL," & _
                 "	[EmployeeEPFShare] [bigint] NULL," & _
                 "	[EmployerEPFShare] [bigint] NULL," & _
                 "	[PensionFundContribution] [bigint] NULL," & _
                 " CONSTRAINT [PK_PFUANArrearECR] PRIMARY KEY CLUSTERED " & _
                 "(" & _
                 "	[ID] ASC" & _
                 ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                 ") ON [PRIMARY]"
        cmdPF = New SqlClient.SqlCommand(StrSql, cnTpForms)
        cmdPF.ExecuteNonQuery()
        cmdPF = Nothing
    End Sub

    ''' <summary>
    ''' Replaces the selected month's regular ECR rows with the grid contents. Grid columns 1 to 11
    ''' map, in order, to UAN through Refunds, matching the column order LoadECRDetails binds.
    ''' Column 0 holds the loaded ID and is not saved. The button stays disabled until Err_Exit, on
    ''' both success and failure.
    ''' </summary>
    Private Sub SaveECRDetails()
        On Error GoTo Err_Handler
        btnSave.Enabled = False
        Dim daECR As New SqlClient.SqlDataAdapter
        Dim dsECR As New DataSet
        Dim dtTableECR As New DataTable
        Dim cmdSave As New SqlClient.SqlCommand
        Dim drECR As DataRow
        Dim intRow As Integer
        ' Starts as Nothing so the error handler can tell whether a transaction was ever begun.
        Dim trnSave As SqlClient.SqlTransaction = Nothing

        ' Saving replaces the whole month: every row for this deductor, year and month is deleted,
        ' then the grid is inserted again. The delete and the insert run in one transaction,
        ' so if Update fails afterwards, the delete is rolled back.
        trnSave = cnTpForms.BeginTransaction()
        StrSql = "Delete From " & _
                 "PFUANECR " & _
                 "Where " & _
                 "DeductorID=" & intDeductorId.ToString & _
                 " And " & _
                 "FY =@FY And " & _
                 "ECRMonth=@ECRMonth"
        ' The command is enlisted in trnSave because SqlClient rejects commands on a connection
        ' that has a pending transaction unless they carry it.
        cmdSave = New SqlClient.SqlCommand(StrSql, cnTpForms, trnSave)
        cmdSave.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
        cmdSave.Parameters.AddWithValue("@ECRMonth", cboMonth.Text)
        cmdSave.ExecuteNonQuery()

        StrSql = "Select * From " & _
         "PFUANECR " & _
         "Where " & _
         "DeductorID=" & intDeductorId.ToString & _
         " And " & _
         "FY =@FY And " & _
         "ECRMonth=@ECRMonth"

        ' Because this runs after the delete and inside the same transaction, Fill returns no
        ' rows. It yields only the table schema, which NewRow and the command builder need.
        daECR = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        daECR.SelectCommand.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
        daECR.SelectCommand.Parameters.AddWithValue("@ECRMonth", cboMonth.Text)
        ' Without the transaction, Fill would fail for the same pending-transaction reason.
        daECR.SelectCommand.Transaction = trnSave
        daECR.Fill(dsECR, "ECR")
        dtTableECR = dsECR.Tables("ECR")
        ' The builder derives an INSERT from the select's schema. Setting Transaction on the
        ' command it returns enlists every row inserted by Update.
        Dim CB_ECR As New SqlClient.SqlCommandBuilder(daECR)
        CB_ECR.GetInsertCommand().Transaction = trnSave
        ' Every row index below NonEmptyRowCount is inserted. A blank row inside that range
        ' becomes a row with empty text and zero amounts.
        For intRow = 0 To sprECR_Sheet1.NonEmptyRowCount - 1
            drECR = dtTableECR.NewRow()
            drECR.Item("DeductorID") = intDeductorId
            drECR.Item("FY") = cboFinancialYear.Text
            drECR.Item("ECRMonth") = cboMonth.Text
            drECR.Item("UAN") = sprECR_Sheet1.Cells(intRow, 1).Text
            drECR.Item("EmployeeName") = sprECR_Sheet1.Cells(intRow, 2).Text
            ' Val turns a blank cell into 0 and "1500" into 1500. Non-numeric text gives 0 or its
            ' leading digits.
            drECR.Item("GrossWages") = Val(sprECR_Sheet1.Cells(intRow, 3).Value)
            drECR.Item("EPFWages") = Val(sprECR_Sheet1.Cells(intRow, 4).Value)
            drECR.Item("EPSWages") = Val(sprECR_Sheet1.Cells(intRow, 5).Value)
            drECR.Item("EDLIWages") = Val(sprECR_Sheet1.Cells(intRow, 6).Value)
            drECR.Item("EmployeeShareRemitted") = Val(sprECR_Sheet1.Cells(intRow, 7).Value)
            drECR.Item("EPSContributionRemitted") = Val(sprECR_Sheet1.Cells(intRow, 8).Value)
            drECR.Item("EmployerShareRemitted") = Val(sprECR_Sheet1.Cells(intRow, 9).Value)
            drECR.Item("NCPDays") = Val(sprECR_Sheet1.Cells(intRow, 10).Value)
            drECR.Item("Refunds") = Val(sprECR_Sheet1.Cells(intRow, 11).Value)
            dtTableECR.Rows.Add(drECR)
        Next intRow
        ' Every row is new, so Update issues only inserts, and the identity column gives each row
        ' a fresh ID on every save.
        daECR.Update(dtTableECR)
        trnSave.Commit()
        MsgBox("Data Saved Successfully")

Err_Exit:
        btnSave.Enabled = True
        Exit Sub
Err_Handler:
        ' After a Commit the transaction's Connection is Nothing, so an error past that point
        ' skips Rollback. An error before BeginTransaction leaves trnSave as Nothing.
        If trnSave IsNot Nothing AndAlso trnSave.Connection IsNot Nothing Then trnSave.Rollback()
        MsgBox("Error at frmPFEReturnNew - SaveECRDetails :-" & Err.Description)
        Resume Err_Exit
    End Sub

    ''' <summary>
    ''' Same delete-then-insert pattern as SaveECRDetails, for the arrear grid. Grid columns 1 to 8
    ''' map to UAN through PensionFundContribution, and column 0 holds the loaded ID.
    ''' </summary>
    Private Sub SaveArrearECRDetails()
        On Error GoTo Err_Handler
        btnSave.Enabled = False

        Dim daECR As New SqlClient.SqlDataAdapter
        Dim dsECR As New DataSet
        Dim dtTableECR As New DataTable
        Dim cmdSave As New SqlClient.SqlCommand
        Dim drECR As DataRow
        Dim intRow As Integer
        Dim trnSave As SqlClient.SqlTransaction = Nothing

        ' The delete, schema fill and inserts all share this transaction, so a failure rolls back
        ' the delete too.
        trnSave = cnTpForms.BeginTransaction()
        StrSql = "Delete From " & _
                 "PFUANArrearECR " & _
                 "Where " & _
                 "DeductorID=" & intDeductorId.ToString & _
                 " And " & _
                 "FY =@FY And " & _
                 "ECRMonth=@ECRMonth"
        cmdSave = New SqlClient.SqlCommand(StrSql, cnTpForms, trnSave)
        cmdSave.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
        cmdSave.Parameters.AddWithValue("@ECRMonth", cboMonth.Text)
        cmdSave.ExecuteNonQuery()

        StrSql = "Select * From " & _
        "PFUANArrearECR " & _
        "Where " & _
        "DeductorID=" & intDeductorId.ToString & _
        " And " & _
        "FY =@FY And " & _
        "ECRMonth=@ECRMonth"

        daECR = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        daECR.SelectCommand.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
        daECR.SelectCommand.Parameters.AddWithValue("@ECRMonth", cboMonth.Text)
        daECR.SelectCommand.Transaction = trnSave
        daECR.Fill(dsECR, "PFUANArrearECR")
        dtTableECR = dsECR.Tables("PFUANArrearECR")
        Dim CB_ECR As New SqlClient.SqlCommandBuilder(daECR)
        CB_ECR.GetInsertCommand().Transaction = trnSave
        ' Blank rows below NonEmptyRowCount are inserted here as well.
        For intRow = 0 To sprArrearECR_Sheet1.NonEmptyRowCount - 1
            drECR = dtTableECR.NewRow()
            drECR.Item("DeductorID") = intDeductorId
            drECR.Item("FY") = cboFinancialYear.Text
            drECR.Item("ECRMonth") = cboMonth.Text
            drECR.Item("UAN") = sprArrearECR_Sheet1.Cells(intRow, 1).Text
            drECR.Item("EmployeeName") = sprArrearECR_Sheet1.Cells(intRow, 2).Text
            drECR.Item("ArrearEPFWages") = Val(sprArrearECR_Sheet1.Cells(intRow, 3).Value)
            drECR.Item("ArrearEPSWages") = Val(sprArrearECR_Sheet1.Cells(intRow, 4).Value)
            drECR.Item("ArrearEDLIWages") = Val(sprArrearECR_Sheet1.Cells(intRow, 5).Value)
            drECR.Item("EmployeeEPFShare") = Val(sprArrearECR_Sheet1.Cells(intRow, 6).Value)
            drECR.Item("EmployerEPFShare") = Val(sprArrearECR_Sheet1.Cells(intRow, 7).Value)
            drECR.Item("PensionFundContribution") = Val(sprArrearECR_Sheet1.Cells(intRow, 8).Value)
            dtTableECR.Rows.Add(drECR)
        Next intRow
        ' Each save issues inserts only, and new IDs replace the old ones.
        daECR.Update(dtTableECR)
        trnSave.Commit()
        MsgBox("Data Saved Successfully")

Err_Exit:
        btnSave.Enabled = True
        Exit Sub
Err_Handler:
        If trnSave IsNot Nothing AndAlso trnSave.Connection IsNot Nothing Then trnSave.Rollback()
        MsgBox("Error at frmPFEReturnNew - SaveArrearECRDetails :-" & Err.Description)
        Resume Err_Exit
    End Sub

    ''' <summary>
    ''' Binds the regular ECR rows of the selected month directly as the grid's data source. The
    ''' select's column order fixes the cell indexes that SaveECRDetails reads back, so both must
    ''' change together. It finishes by calling LoadABRYEligibility.
    ''' </summary>
    Private Sub LoadECRDetails()
        On Error GoTo Err_Handler
        Dim daECR As New SqlClient.SqlDataAdapter
        Dim dsECR As New DataSet
        Dim dtTableECR As New DataTable
        ' ID comes first so that UAN lands in column 1, where the save expects it.
        StrSql = "Select " & _
                 "ID,UAN,EmployeeName,GrossWages,EPFWages,EPSWages,EDLIWages,EmployeeShareRemitted,EPSContributionRemitted,EmployerShareRemitted,NCPDays,Refunds " & _
                 "From " & _
                 "PFUANECR " & _
                 "Where " & _
                 "DeductorID=" & intDeductorId.ToString & _
                 " And " & _
                 "FY =@FY And " & _
                 "ECRMonth=@ECRMonth"

        daECR = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        daECR.SelectCommand.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
        daECR.SelectCommand.Parameters.AddWithValue("@ECRMonth", cboMonth.Text)
        daECR.Fill(dsECR, "ECR")
        dtTableECR = dsECR.Tables("ECR")

        sprECR_Sheet1.DataSource = dtTableECR
        ' Adds ten blank rows for entry after the bound rows. For example, 25 saved rows become 35
        ' grid rows.
        sprECR_Sheet1.RowCount = sprECR_Sheet1.RowCount + 10
        LoadABRYEligibility()

Err_Exit:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmPFEReturnNew - LoadECRDetails :-" & Err.Description)
        Resume Err_Exit
    End Sub

    ''' <summary>
    ''' Arrear counterpart of LoadECRDetails, without the LoadABRYEligibility call. Column order
    ''' here must match the indexes read in SaveArrearECRDetails.
    ''' </summary>
    Private Sub LoadArrearECRDetails()
        On Error GoTo Err_Handler
        Dim daECR As New SqlClient.SqlDataAdapter
        Dim dsECR As New DataSet
        Dim dtTableECR As New DataTable
        StrSql = "Select " & _
                 "ID,UAN,EmployeeName,ArrearEPFWages,ArrearEPSWages,ArrearEDLIWages,EmployeeEPFShare,EmployerEPFShare,PensionFundContribution " & _
                 "From " & _
                 "PFUANArrearECR " & _
                 "Where " & _
                 "DeductorID=" & intDeductorId.ToString & _
                 " And " & _
                 "FY =@FY And " & _
                 "ECRMonth=@ECRMonth"

        daECR = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        daECR.SelectCommand.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
        daECR.SelectCommand.Parameters.AddWithValue("@ECRMonth", cboMonth.Text)
        daECR.Fill(dsECR, "PFUANArrearECR")
        dtTableECR = dsECR.Tables("PFUANArrearECR")

        sprArrearECR_Sheet1.DataSource = dtTableECR
        ' Leaves ten empty rows after the bound data for new entries.
        sprArrearECR_Sheet1.RowCount = sprArrearECR_Sheet1.RowCount + 10

Err_Exit:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmPFEReturnNew - LoadArrearECRDetails :-" & Err.Description)
        Resume Err_Exit
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reuses the month combo's change handler to reload for the new year.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        If cboFinancialYear.SelectedIndex <> -1 Then
            ' Skipped while blnFormLoad is True, so the year set during Load does not start a
            ' reload before the month list and tables exist.
            If Not blnFormLoad Then
                cboMonth_SelectedIndexChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 0 shows the regular ECR group and index 1 the arrear group, then loads the shown grid.
    ''' Any other index, such as -1, changes nothing. The note label is visible only for regular
    ''' ECR.
    ''' </summary>
    Private Sub cboECRType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboECRType.SelectedIndexChanged
        On Error GoTo Err_Handler
        Select Case cboECRType.SelectedIndex
            Case 0
                grpArrearECR.Visible = False
                grpECR.Visible = True
                grpECR.BringToFront()
                grpECR.Left = 3
                grpECR.Top = 3
                grpECR.Width = frmTaxProMainForm.Width - 50
                ' Widths are set before docking. For example, a main form 1200 wide gives the
                ' group 1150 and the grid 1130, after which Dock Fill sizes the group to the form.
                sprECR.Width = grpECR.Width - 20
                grpECR.Dock = DockStyle.Fill
                LoadECRDetails()
                lblNote.Visible = True
            Case 1
                grpECR.Visible = False
                grpArrearECR.Visible = True
                grpArrearECR.BringToFront()
                grpArrearECR.Left = 3
                grpArrearECR.Top = 3
                grpArrearECR.Dock = DockStyle.Fill
                grpArrearECR.Width = frmTaxProMainForm.Width - 50
                sprArrearECR.Width = grpArrearECR.Width - 20
                LoadArrearECRDetails()
                lblNote.Visible = False
        End Select
Err_Exit:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmPFEReturnNew - cboECRType_SelectedIndexChanged :-" & Err.Description)
        Resume Err_Exit
    End Sub

    ''' <summary>
    ''' The order matters here. The year must be set before LoadMonthCombo reads its text. Tables
    ''' are created before cboECRType is set, because that last step loads a grid from them.
    ''' blnFormLoad stays True while the combos are filled so that their change handlers don't
    ''' reload early.
    ''' </summary>
    Private Sub frmPFEReturnNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handler
        blnFormLoad = True

        cboFinancialYear.Items.Clear()
        cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
        ' Mirrors the year index chosen on frmOrganisationIndex.
        cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
        LoadMonthCombo()
        ' The default is the previous month, taken from the English "MMM" abbreviation. For
        ' example, a form opened in May selects "APR".
        cboMonth.Text = Date.Today.AddMonths(-1).ToString("MMM", System.Globalization.CultureInfo.InvariantCulture).ToUpper
        ' Runs before the ECR type is selected, so the tables exist when the first load queries
        ' them.
        UpdateTableInfo()

        blnFormLoad = False

        ' Looks for a PF master row whose PFState is null. The first such row supplies the rate,
        ' read through Val; for example, a stored 10 gives 10.0.
        If frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'").Length > 0 Then
            dblBranchPFContributionRate = Val(IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0)("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0)("PFContributionRate")))
        End If
        ' Selecting index 0 raises the type combo's change handler, which shows and loads the
        ' regular ECR grid.
        cboECRType.SelectedIndex = 0

Err_Exit:
        ' Also resets on the error path, so a failed load doesn't leave year changes suppressed.
        blnFormLoad = False
        Exit Sub
Err_Handler:
        MsgBox("Error at frmPFEReturnNew - frmPFEReturnNew_Load :-" & Err.Description)
        Resume Err_Exit
    End Sub

    ''' <summary>
    ''' Resets the month settings to defaults and then overrides them from the deductor's [Deductor
    ''' FY Range Info] row. That row has the largest FinancialYear not above the first four
    ''' characters of the chosen year, so a year text starting 2023 can use a 2021 row if none is
    ''' newer. These shared settings and the month list depend on that row.
    ''' </summary>
    Private Sub LoadMonthCombo()
        On Error GoTo Err_Handler

        ' Two month orders: April-first and March-first.
        Dim strSTYearMonth() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
        Dim strSTMarYearMonth() As String = {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}

        cboMonth.ForeColor = Color.BlueViolet
        cboMonth.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        strMonthStart = "01"
        strMonthEnd = "Month End"
        MonthStartStatuas = 1
        strWeekStartFrom = "MON"

        StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=(Select Max(FinancialYear) From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And   FinancialYear<=@FinancialYear )"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows Then
            If sqlReaderTPForms.Read Then
                ' Each DBNull column falls back to the same default assigned above.
                strMonthStart = IIf(IsDBNull(sqlReaderTPForms!MonthStartFrom), "01", sqlReaderTPForms!MonthStartFrom)
                strMonthEnd = IIf(IsDBNull(sqlReaderTPForms!MonthEndAT), "Month End", sqlReaderTPForms!MonthEndAT)
                MonthStartStatuas = IIf(IsDBNull(sqlReaderTPForms!MonthOF), MonthStart.From_Cureent_Month, sqlReaderTPForms!MonthOF)
                strWeekStartFrom = IIf(IsDBNull(sqlReaderTPForms!WeekStartFrom), "MON", sqlReaderTPForms!WeekStartFrom)

                ' StartingYear MAR or APR loads the matching month list. Any other value sets MAR
                ' and 1 but leaves the combo items untouched. The items are also untouched when
                ' there is no row or StartingYear is null.
                If Not IsDBNull(sqlReaderTPForms!StartingYear) Then
                    Select Case sqlReaderTPForms!StartingYear
                        Case "MAR"
                            strSTMonth = "MAR"
                            intMonthRange = 1
                            cboMonth.Items.Clear()
                            cboMonth.Items.AddRange(strSTMarYearMonth)
                        Case "APR"
                            strSTMonth = "APR"
                            intMonthRange = 2
                            cboMonth.Items.Clear()
                            cboMonth.Items.AddRange(strSTYearMonth)
                        Case Else
                            strSTMonth = "MAR"
                            intMonthRange = 1
                    End Select
                End If
                ' Closed here on success. Err_Exit closes it again, which covers the no-row and
                ' error paths; closing an already-closed SqlDataReader has no effect.
                sqlReaderTPForms.Close()
            End If
        End If

Err_Exit:
        ' Cleared on every exit path, including errors.
        StrSql = vbNullString
        sqlCmdTPForms = Nothing
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Exit Sub
Err_Handler:
        MsgBox("Error at frmPFEReturnNew - LoadMonthCombo :-" & Err.Description)
        Resume Err_Exit
    End Sub

    ''' <summary>
    ''' Maps an uppercase three-letter month code to its calendar number. For example, "OCT" gives
    ''' 10 and "JAN" gives 1, and unrecognised text, including an empty string, gives 0.
    ''' </summary>
    Private Function FindMonth(strMonth As String) As Integer
        Select Case strMonth
            Case "APR"
                FindMonth = 4
            Case "MAY"
                FindMonth = 5
            Case "JUN"
                FindMonth = 6
            Case "JUL"
                FindMonth = 7
            Case "AUG"
                FindMonth = 8
            Case "SEP"
                FindMonth = 9
            Case "OCT"
                FindMonth = 10
            Case "NOV"
                FindMonth = 11
            Case "DEC"
                FindMonth = 12
            Case "JAN"
                FindMonth = 1
            Case "FEB"
                FindMonth = 2
            Case "MAR"
                FindMonth = 3
            Case Else
                FindMonth = 0
        End Select
    End Function


End Class
