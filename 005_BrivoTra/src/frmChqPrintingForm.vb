' Lets the user pick one of the deductor's banks, edit where each cheque field sits for that bank,
' save those positions to ChequeBookDimensions, and preview a cheque report laid out with them.
' Load binds the bank list. Choosing a bank clears the ten margin boxes and refills them from the
' table. Editing any margin box raises blnDImensionChanged, which Cancel and FormClosing check
' before offering to save. Print builds a new report each time, moves its objects by the margin
' values, fills in the text and shows it in frmRepPreview.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmChqPrintingForm
    ''' <summary>
    ''' True only while Load binds the combo, so the SelectedIndexChanged that the binding raises
    ''' does not query dimensions yet.
    ''' </summary>
    Dim blnFormLoadInprogress As Boolean
    ''' <summary>
    ''' Set by any margin box edit and cleared after a successful save, a declined save on Cancel,
    ''' or a fresh load of a bank's dimensions; it decides whether the save prompts appear.
    ''' </summary>
    Dim blnDImensionChanged As Boolean
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Dim frmPreview As New frmRepPreview
        crChqPrint = Nothing
        crChqPrint = New CHequePrinting
        ' Each margin is scaled by 56.7 into report position units, so a box holding 10 places the
        ' object at 567; empty or non-numeric text gives Val 0, so the object moves to the edge.
        crChqPrint.ReportDefinition.ReportObjects.Item("txtComapany").Top = Val(txtClientTopMargin.Text) * 56.7
        crChqPrint.ReportDefinition.ReportObjects.Item("txtComapany").Left = Val(txtClientLeftMargin.Text) * 56.7
        crChqPrint.ReportDefinition.ReportObjects.Item("txtAmt").Top = Val(txtFigInAmtTopMargin.Text) * 56.7
        crChqPrint.ReportDefinition.ReportObjects.Item("txtAmt").Left = Val(txtFigInAmtLeftmargin.Text) * 56.7
        crChqPrint.ReportDefinition.ReportObjects.Item("txtWordAmt").Top = Val(txtAmtinWordsTopMargin.Text) * 56.7
        crChqPrint.ReportDefinition.ReportObjects.Item("txtWordAmt").Left = Val(txtAmtInWordsleftMargin.Text) * 56.7
        crChqPrint.ReportDefinition.ReportObjects.Item("txtChqDate").Top = Val(mskDateTopMargin.Text) * 56.7
        crChqPrint.ReportDefinition.ReportObjects.Item("txtChqDate").Left = Val(mskDateleftMargin.Text) * 56.7
        crChqPrint.ReportDefinition.ReportObjects.Item("Text1").Top = Val(txtBackTextTopMargin.Text) * 56.7
        crChqPrint.ReportDefinition.ReportObjects.Item("Text1").Left = Val(txtBackTextLeftMargin.Text) * 56.7
        ' txtAmt1 shares the figure amount's left margin; its Top is left as designed in the
        ' report.
        crChqPrint.ReportDefinition.ReportObjects.Item("txtAmt1").Left = Val(txtFigInAmtLeftmargin.Text) * 56.7
        ' The page margins are fixed values and do not depend on any box on the form.
        Dim pm As New CrystalDecisions.Shared.PageMargins
        pm = crChqPrint.PrintOptions.PageMargins
        pm.topMargin = 5
        pm.leftMargin = 200
        crChqPrint.PrintOptions.ApplyPageMargins(pm)
        ' Runs after the objects are positioned, so it only sets text and suppression on the same
        ' fresh report instance.
        PopulateChqDetails()
        frmPreview.crsReportViewer.ReportSource = crChqPrint
        frmPreview.Show()
    End Sub

    Private Sub PopulateChqDetails()
        SetCrText(crChqPrint, "txtComapany", txtClientName.Text)
        SetCrText(crChqPrint, "txtAmt", txtAmountInFig.Text)
        SetCrText(crChqPrint, "txtWordAmt", txtAmtInWords.Text)
        ' Replaces the raw amount set two lines up with a formatted one, which always has two
        ' decimals; blank input gives Val 0 and prints "0.00".
        SetCrText(crChqPrint, "txtAmt", Format(Val(txtAmountInFig.Text), "##,##,##,##0.00"))
        ' Suppression is only ever switched on, which is enough because cmdPrint_Click creates a
        ' new report before each call.
        If chkAccountPayee.Checked = False Then
            crChqPrint.ReportDefinition.ReportObjects.Item("txtAcPay").ObjectFormat.EnableSuppress = True
        End If
        ' A mask with nothing typed reads as "  /  /", so the report's own date text is kept
        ' unless a date was entered.
        If mskdate.Text <> "  /  /" Then
            SetCrText(crChqPrint, "txtChqDate", mskdate.Text)
        End If
        ' The back-side section is shown only when there is text for it and suppressed otherwise,
        ' so empty text prints no back side.
        If txtBacksideText.Text <> vbNullString Then
            crChqPrint.ReportDefinition.Sections.Item("DetailSection2").SectionFormat.EnableSuppress = False
            SetCrText(crChqPrint, "Text1", txtBacksideText.Text)
        Else
            crChqPrint.ReportDefinition.Sections.Item("DetailSection2").SectionFormat.EnableSuppress = True
        End If
    End Sub
    Private Sub frmChqPrintingForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If blnDImensionChanged = True Then
            ' Answering No skips the save but does not cancel the close.
            If MsgBox("Do you want to save the cheque dimensions for " & cboCheque.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
            Call SaveDimensions()
        End If
    End Sub
    Private Sub frmChqPrintingForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                cmdCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                cmdPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' Binding the DataSource below selects the first row and raises SelectedIndexChanged;
            ' this flag makes that handler exit, so the first bank's dimensions are not loaded by
            ' Load itself.
            blnFormLoadInprogress = True
            Dim adapterTPForms As New SqlDataAdapter
            Dim dsTPForms As New DataSet
            Dim dtTPForms As New DataTable
            ' Distinct bank names for the current deductor, leaving out nulls and single-space
            ' names, sorted by name.
            StrSql = "SELECT Distinct BankName From [DeductorBankDetails] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And BankName Is Not Null And BankName <> ' ' Order By BankName"
            adapterTPForms = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adapterTPForms.Fill(dsTPForms, "ChkList")
            dtTPForms = dsTPForms.Tables("ChkList")
            cboCheque.DataSource = dtTPForms
            cboCheque.DisplayMember = dtTPForms.Columns(0).ColumnName

        Catch ex As Exception
            LogError(ex.Message, "frmChqPrintingForm_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            blnFormLoadInprogress = False
        End Try
    End Sub
    Private Sub SaveDimensions()
        Try
            ' Nothing is saved without a selected bank or an unsaved edit.
            If cboCheque.SelectedIndex = -1 Then Exit Sub
            If blnDImensionChanged = False Then Exit Sub
            ' Delete and insert run as one batch. The delete matches case-insensitively through
            ' Upper, while the insert stores the name as typed.
            StrSql = "Delete From [ChequeBookDimensions] Where Upper(ChequeBookName)=@UpperChequeBookName"
            ' Each margin passes through Val, so text that is not numeric is stored as 0.
            StrSql = StrSql & vbCrLf & "Insert Into ChequeBookDimensions (ChequeBookName,ClientNameLeft,ClientNameTop,AmtInFigLeft,AmtInFigTop,AmtInWordsLeft,AmtInWordsTop,BacksideTextLeft,BacksideTextTop,DateLeft,DateTop) Values (" & "@ChequeBookName," & Val(txtClientLeftMargin.Text).ToString & "," & Val(txtClientTopMargin.Text).ToString & "," & Val(txtFigInAmtLeftmargin.Text).ToString & "," & Val(txtFigInAmtTopMargin.Text).ToString & "," & Val(txtAmtInWordsleftMargin.Text).ToString & "," & Val(txtAmtinWordsTopMargin.Text).ToString & "," & Val(txtBackTextLeftMargin.Text).ToString & "," & Val(txtBackTextTopMargin.Text).ToString & "," & Val(mskDateleftMargin.Text).ToString & "," & Val(mskDateTopMargin.Text).ToString & ")"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@UpperChequeBookName", UCase(cboCheque.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@ChequeBookName", cboCheque.Text)
            sqlCmdTPForms.ExecuteNonQuery()
            ' Cleared only when the command succeeds; an exception skips this line and leaves the
            ' flag set, so FormClosing will prompt again.
            blnDImensionChanged = False
        Catch ex As Exception
            LogError(ex.Message, "SaveDimensions", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Setting each box's text raises its TextChanged and sets blnDImensionChanged, which the
    ''' selection handler clears again in its Finally block.
    ''' </summary>
    Private Sub ResetMargins()
        txtClientLeftMargin.Text = Nothing
        txtClientTopMargin.Text = Nothing

        txtFigInAmtLeftmargin.Text = Nothing
        txtFigInAmtTopMargin.Text = Nothing

        txtAmtInWordsleftMargin.Text = Nothing
        txtAmtinWordsTopMargin.Text = Nothing

        txtBackTextLeftMargin.Text = Nothing
        txtBackTextTopMargin.Text = Nothing

        mskDateleftMargin.Text = Nothing
        mskDateTopMargin.Text = Nothing
    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            ' Declining clears the flag, so the FormClosing raised by Close in Finally does not
            ' ask a second time.
            If cboCheque.SelectedIndex <> -1 And blnDImensionChanged = True Then
                If MsgBox("Do you want to save the dimensions for " & cboCheque.Text & ".?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    blnDImensionChanged = False
                    Exit Sub
                End If
                Call SaveDimensions()
            End If
        Catch ex As Exception
            LogError(ex.Message, "cmdCancel_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Close()
        End Try
    End Sub
    Private Sub cboCheque_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCheque.SelectedIndexChanged
        Try
            ' Returns early when there is no selection or Load is still binding the list.
            If cboCheque.SelectedIndex = -1 Or blnFormLoadInprogress = True Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            Dim cmdTPFroms As New SqlCommand
            Call ResetMargins()
            Dim strSelect As String = "Select * From [ChequeBookDimensions] Where Upper(ChequeBookName)=@UpperChequeBookName"
            cmdTPFroms = New SqlCommand(strSelect, cnTpForms)
            cmdTPFroms.Parameters.AddWithValue("@UpperChequeBookName", UCase(cboCheque.Text))
            Dim ReadTPofrms As SqlDataReader
            ReadTPofrms = cmdTPFroms.ExecuteReader
            ' If no row matches, the boxes stay empty after ResetMargins, and Print then treats
            ' every margin as 0.
            If ReadTPofrms.HasRows = True Then
                ' Every matching row is copied in turn, so if there are duplicate rows for one
                ' bank, the last row read wins.
                While ReadTPofrms.Read
                    ' A DBNull column shows as 0; IIf evaluates both branches, so the item is read
                    ' whether or not it is null.
                    txtClientLeftMargin.Text = IIf(IsDBNull(ReadTPofrms.Item("ClientNameLeft")) = True, 0, ReadTPofrms.Item("ClientNameLeft"))
                    txtClientTopMargin.Text = IIf(IsDBNull(ReadTPofrms.Item("ClientNameTop")) = True, 0, ReadTPofrms.Item("ClientNameTop"))

                    txtFigInAmtLeftmargin.Text = IIf(IsDBNull(ReadTPofrms.Item("AmtInFigLeft")) = True, 0, ReadTPofrms.Item("AmtInFigLeft"))
                    txtFigInAmtTopMargin.Text = IIf(IsDBNull(ReadTPofrms.Item("AmtInFigTop")) = True, 0, ReadTPofrms.Item("AmtInFigTop"))

                    txtAmtInWordsleftMargin.Text = IIf(IsDBNull(ReadTPofrms.Item("AmtInWordsLeft")) = True, 0, ReadTPofrms.Item("AmtInWordsLeft"))
                    txtAmtinWordsTopMargin.Text = IIf(IsDBNull(ReadTPofrms.Item("AmtInWordsTop")) = True, 0, ReadTPofrms.Item("AmtInWordsTop"))

                    txtBackTextLeftMargin.Text = IIf(IsDBNull(ReadTPofrms.Item("BacksideTextLeft")) = True, 0, ReadTPofrms.Item("BacksideTextLeft"))
                    txtBackTextTopMargin.Text = IIf(IsDBNull(ReadTPofrms.Item("BacksideTextTop")) = True, 0, ReadTPofrms.Item("BacksideTextTop"))

                    mskDateleftMargin.Text = IIf(IsDBNull(ReadTPofrms.Item("DateLeft")) = True, 0, ReadTPofrms.Item("DateLeft"))
                    mskDateTopMargin.Text = IIf(IsDBNull(ReadTPofrms.Item("DateTop")) = True, 0, ReadTPofrms.Item("DateTop"))

                End While
            End If
            strSelect = Nothing
            ReadTPofrms.Close()
        Catch ex As Exception
            LogError(ex.Message, "cboSelectChqType_ClickEvent", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
            ' Filling the boxes raised TextChanged, so the flag is cleared here; freshly loaded
            ' values do not count as unsaved edits.
            blnDImensionChanged = False
        End Try
    End Sub
    ''' <summary>
    ''' Makes the form a child of the main MDI window as soon as it is built.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = My.Forms.frmTaxProMainForm

    End Sub

    ''' <summary>
    ''' Handles all ten margin boxes. Any change, including a programmatic one, marks the dimensions
    ''' as unsaved and sets the blnUpdate flag.
    ''' </summary>
    Private Sub txtClientTopMargin_TextChanged(sender As Object, e As EventArgs) Handles txtClientLeftMargin.TextChanged, txtClientTopMargin.TextChanged, mskDateleftMargin.TextChanged, mskDateTopMargin.TextChanged, txtAmtInWordsleftMargin.TextChanged, txtAmtinWordsTopMargin.TextChanged, txtFigInAmtLeftmargin.TextChanged, txtFigInAmtTopMargin.TextChanged, txtBackTextLeftMargin.TextChanged, txtBackTextTopMargin.TextChanged
        blnUpdate = True
        blnDImensionChanged = True
    End Sub
End Class
