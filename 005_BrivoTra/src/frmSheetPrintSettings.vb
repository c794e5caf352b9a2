''' <summary>
''' The print settings dialog of PrintSpreadSheet and SavePrintSettings: margins (mm),
''' orientation, pages, paper and the text printed above and below a sheet. OK leaves
''' blnCancelprinting False; Cancel or closing the window sets it True. The dialog is only hidden
''' by ShowDialog, so the caller reads the boxes after it returns.
''' </summary>
Public Class frmSheetPrintSettings

    Private blnOK As Boolean
    Private blnInitialised As Boolean

    Private Sub frmSheetPrintSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The defaults are set once; later prints start from the previous choice.
        If blnInitialised Then Exit Sub
        blnInitialised = True
        ' Sizes are in hundredths of an inch, as System.Drawing.Printing.PaperSize takes them.
        Dim tblPaper As New DataTable("PaperSizes")
        tblPaper.Columns.Add("PaperName", GetType(String))
        tblPaper.Columns.Add("PaperWidth", GetType(Integer))
        tblPaper.Columns.Add("PaperHeight", GetType(Integer))
        tblPaper.Rows.Add("A4", 827, 1169)
        tblPaper.Rows.Add("A3", 1169, 1654)
        tblPaper.Rows.Add("Letter", 850, 1100)
        tblPaper.Rows.Add("Legal", 850, 1400)
        cboPaperSize.DataSource = tblPaper
        cboPaperSize.DisplayMember = "PaperName"
        cboPaperSize.SelectedIndex = 0
        txtLeftMargin.Text = "10"
        txtTopMargin.Text = "10"
        optPotrate.Checked = True
        optAllPages.Checked = True
        chkUseAutoSetting.Checked = True
        EnableManualSettings()
    End Sub

    Private Sub frmSheetPrintSettings_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        ' The same instance is shown again for every print, so each showing starts uncommitted.
        If Me.Visible Then blnOK = False
    End Sub

    Private Sub cboPaperSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPaperSize.SelectedIndexChanged
        If cboPaperSize.SelectedIndex = -1 Then Exit Sub
        txtPaperWidth.Text = cboPaperSize.Items.Item(cboPaperSize.SelectedIndex)(1).ToString
        txtPaperHeight.Text = cboPaperSize.Items.Item(cboPaperSize.SelectedIndex)(2).ToString
    End Sub

    Private Sub chkUseAutoSetting_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUseAutoSetting.CheckedChanged, optPageRange.CheckedChanged
        EnableManualSettings()
    End Sub

    ''' <summary>
    ''' Pages and paper apply only when the automatic setting is off, as PrintSpreadSheet reads
    ''' them.
    ''' </summary>
    Private Sub EnableManualSettings()
        grpPages.Enabled = Not chkUseAutoSetting.Checked
        grpPaper.Enabled = Not chkUseAutoSetting.Checked
        txtPageFrom.Enabled = optPageRange.Checked
        txtPageTo.Enabled = optPageRange.Checked
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If chkUseAutoSetting.Checked = False And optPageRange.Checked = True Then
            If Val(txtPageFrom.Text) < 1 Or Val(txtPageTo.Text) < Val(txtPageFrom.Text) Then
                MsgBox("Enter a valid page range.", MsgBoxStyle.Information)
                txtPageFrom.Focus()
                Exit Sub
            End If
        End If
        blnOK = True
        blnCancelprinting = False
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmSheetPrintSettings_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not blnOK Then blnCancelprinting = True
    End Sub
End Class
