<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSheetPrintSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLeftMargin = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTopMargin = New System.Windows.Forms.TextBox()
        Me.optPotrate = New System.Windows.Forms.RadioButton()
        Me.optLandScape = New System.Windows.Forms.RadioButton()
        Me.chkUseAutoSetting = New System.Windows.Forms.CheckBox()
        Me.grpPages = New System.Windows.Forms.GroupBox()
        Me.optAllPages = New System.Windows.Forms.RadioButton()
        Me.optPageRange = New System.Windows.Forms.RadioButton()
        Me.txtPageFrom = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPageTo = New System.Windows.Forms.TextBox()
        Me.grpPaper = New System.Windows.Forms.GroupBox()
        Me.cboPaperSize = New System.Windows.Forms.ComboBox()
        Me.txtPaperWidth = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPaperHeight = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rtxtSheetAboveText = New System.Windows.Forms.RichTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rtxtSheetBelowText = New System.Windows.Forms.RichTextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpPages.SuspendLayout()
        Me.grpPaper.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Left Margin (mm)"
        '
        'txtLeftMargin
        '
        Me.txtLeftMargin.Location = New System.Drawing.Point(150, 12)
        Me.txtLeftMargin.Name = "txtLeftMargin"
        Me.txtLeftMargin.Size = New System.Drawing.Size(60, 20)
        Me.txtLeftMargin.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(240, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Top Margin (mm)"
        '
        'txtTopMargin
        '
        Me.txtTopMargin.Location = New System.Drawing.Point(380, 12)
        Me.txtTopMargin.Name = "txtTopMargin"
        Me.txtTopMargin.Size = New System.Drawing.Size(60, 20)
        Me.txtTopMargin.TabIndex = 3
        '
        'optPotrate
        '
        Me.optPotrate.Location = New System.Drawing.Point(15, 45)
        Me.optPotrate.Name = "optPotrate"
        Me.optPotrate.Size = New System.Drawing.Size(88, 17)
        Me.optPotrate.TabIndex = 4
        Me.optPotrate.Text = "Portrait"
        '
        'optLandScape
        '
        Me.optLandScape.Location = New System.Drawing.Point(150, 45)
        Me.optLandScape.Name = "optLandScape"
        Me.optLandScape.Size = New System.Drawing.Size(96, 17)
        Me.optLandScape.TabIndex = 5
        Me.optLandScape.Text = "Landscape"
        '
        'chkUseAutoSetting
        '
        Me.chkUseAutoSetting.Location = New System.Drawing.Point(15, 75)
        Me.chkUseAutoSetting.Name = "chkUseAutoSetting"
        Me.chkUseAutoSetting.Size = New System.Drawing.Size(232, 17)
        Me.chkUseAutoSetting.TabIndex = 6
        Me.chkUseAutoSetting.Text = "Use automatic page setting"
        '
        'grpPages
        '
        Me.grpPages.Controls.Add(Me.optAllPages)
        Me.grpPages.Controls.Add(Me.optPageRange)
        Me.grpPages.Controls.Add(Me.txtPageFrom)
        Me.grpPages.Controls.Add(Me.Label3)
        Me.grpPages.Controls.Add(Me.txtPageTo)
        Me.grpPages.Location = New System.Drawing.Point(15, 100)
        Me.grpPages.Name = "grpPages"
        Me.grpPages.Size = New System.Drawing.Size(210, 80)
        Me.grpPages.TabIndex = 7
        Me.grpPages.Text = "Pages"
        '
        'optAllPages
        '
        Me.optAllPages.Location = New System.Drawing.Point(10, 20)
        Me.optAllPages.Name = "optAllPages"
        Me.optAllPages.Size = New System.Drawing.Size(48, 17)
        Me.optAllPages.TabIndex = 8
        Me.optAllPages.Text = "All"
        '
        'optPageRange
        '
        Me.optPageRange.Location = New System.Drawing.Point(10, 48)
        Me.optPageRange.Name = "optPageRange"
        Me.optPageRange.Size = New System.Drawing.Size(60, 17)
        Me.optPageRange.TabIndex = 9
        Me.optPageRange.Text = "From"
        '
        'txtPageFrom
        '
        Me.txtPageFrom.Location = New System.Drawing.Point(75, 46)
        Me.txtPageFrom.Name = "txtPageFrom"
        Me.txtPageFrom.Size = New System.Drawing.Size(45, 20)
        Me.txtPageFrom.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(125, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "To"
        '
        'txtPageTo
        '
        Me.txtPageTo.Location = New System.Drawing.Point(150, 46)
        Me.txtPageTo.Name = "txtPageTo"
        Me.txtPageTo.Size = New System.Drawing.Size(45, 20)
        Me.txtPageTo.TabIndex = 12
        '
        'grpPaper
        '
        Me.grpPaper.Controls.Add(Me.cboPaperSize)
        Me.grpPaper.Controls.Add(Me.txtPaperWidth)
        Me.grpPaper.Controls.Add(Me.Label4)
        Me.grpPaper.Controls.Add(Me.txtPaperHeight)
        Me.grpPaper.Location = New System.Drawing.Point(235, 100)
        Me.grpPaper.Name = "grpPaper"
        Me.grpPaper.Size = New System.Drawing.Size(215, 80)
        Me.grpPaper.TabIndex = 13
        Me.grpPaper.Text = "Paper"
        '
        'cboPaperSize
        '
        Me.cboPaperSize.Location = New System.Drawing.Point(10, 20)
        Me.cboPaperSize.Name = "cboPaperSize"
        Me.cboPaperSize.Size = New System.Drawing.Size(195, 21)
        Me.cboPaperSize.TabIndex = 14
        Me.cboPaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'txtPaperWidth
        '
        Me.txtPaperWidth.Location = New System.Drawing.Point(10, 50)
        Me.txtPaperWidth.Name = "txtPaperWidth"
        Me.txtPaperWidth.Size = New System.Drawing.Size(60, 20)
        Me.txtPaperWidth.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(75, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "x"
        '
        'txtPaperHeight
        '
        Me.txtPaperHeight.Location = New System.Drawing.Point(90, 50)
        Me.txtPaperHeight.Name = "txtPaperHeight"
        Me.txtPaperHeight.Size = New System.Drawing.Size(60, 20)
        Me.txtPaperHeight.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 190)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(166, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Text above the sheet"
        '
        'rtxtSheetAboveText
        '
        Me.rtxtSheetAboveText.Location = New System.Drawing.Point(15, 207)
        Me.rtxtSheetAboveText.Name = "rtxtSheetAboveText"
        Me.rtxtSheetAboveText.Size = New System.Drawing.Size(435, 60)
        Me.rtxtSheetAboveText.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 272)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(166, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Text below the sheet"
        '
        'rtxtSheetBelowText
        '
        Me.rtxtSheetBelowText.Location = New System.Drawing.Point(15, 289)
        Me.rtxtSheetBelowText.Name = "rtxtSheetBelowText"
        Me.rtxtSheetBelowText.Size = New System.Drawing.Size(435, 60)
        Me.rtxtSheetBelowText.TabIndex = 21
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnOK.Location = New System.Drawing.Point(294, 360)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 28)
        Me.btnOK.TabIndex = 22
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancel.Location = New System.Drawing.Point(375, 360)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnCancel.TabIndex = 23
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSheetPrintSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 400)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.rtxtSheetBelowText)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.rtxtSheetAboveText)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grpPaper)
        Me.Controls.Add(Me.grpPages)
        Me.Controls.Add(Me.chkUseAutoSetting)
        Me.Controls.Add(Me.optLandScape)
        Me.Controls.Add(Me.optPotrate)
        Me.Controls.Add(Me.txtTopMargin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLeftMargin)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.Name = "frmSheetPrintSettings"
        Me.Text = "Print Settings"
        Me.grpPages.ResumeLayout(False)
        Me.grpPages.PerformLayout()
        Me.grpPaper.ResumeLayout(False)
        Me.grpPaper.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLeftMargin As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTopMargin As System.Windows.Forms.TextBox
    Friend WithEvents optPotrate As System.Windows.Forms.RadioButton
    Friend WithEvents optLandScape As System.Windows.Forms.RadioButton
    Friend WithEvents chkUseAutoSetting As System.Windows.Forms.CheckBox
    Friend WithEvents grpPages As System.Windows.Forms.GroupBox
    Friend WithEvents optAllPages As System.Windows.Forms.RadioButton
    Friend WithEvents optPageRange As System.Windows.Forms.RadioButton
    Friend WithEvents txtPageFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPageTo As System.Windows.Forms.TextBox
    Friend WithEvents grpPaper As System.Windows.Forms.GroupBox
    Friend WithEvents cboPaperSize As System.Windows.Forms.ComboBox
    Friend WithEvents txtPaperWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPaperHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rtxtSheetAboveText As System.Windows.Forms.RichTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rtxtSheetBelowText As System.Windows.Forms.RichTextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
