<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBulk16AForm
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
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBulk16AForm))
        Me.cboPeriod = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprPartname = New FarPoint.Win.Spread.FpSpread()
        Me.sprPartname_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.mskPeriodTo = New System.Windows.Forms.MaskedTextBox()
        Me.mskPeriodFrom = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboSectionCode = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnBulkExport = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdBulPreviewPrint = New System.Windows.Forms.Button()
        Me.btnMergeUtility = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.chkExportPartB = New System.Windows.Forms.CheckBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PreviewPrintSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.sprPartname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPartname_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboPeriod
        '
        Me.cboPeriod.BackColor = System.Drawing.Color.White
        Me.cboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriod.ForeColor = System.Drawing.Color.Black
        Me.cboPeriod.FormattingEnabled = True
        Me.cboPeriod.Items.AddRange(New Object() {"Annual", "Q1", "Q2", "Q3", "Q4", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR", "Custom"})
        Me.cboPeriod.Location = New System.Drawing.Point(54, 52)
        Me.cboPeriod.Name = "cboPeriod"
        Me.cboPeriod.Size = New System.Drawing.Size(123, 21)
        Me.cboPeriod.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cboPeriod, "Select the Period for which you want to Print / Export the Certificates.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Period"
        '
        'sprPartname
        '
        Me.sprPartname.About = "3.0.2004.2005"
        Me.sprPartname.AccessibleDescription = "sprPartname, Sheet1, Row 0, Column 0, "
        Me.sprPartname.BackColor = System.Drawing.Color.GhostWhite
        Me.sprPartname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPartname.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprPartname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPartname.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprPartname.Location = New System.Drawing.Point(5, 78)
        Me.sprPartname.Name = "sprPartname"
        Me.sprPartname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPartname.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPartname_Sheet1})
        Me.sprPartname.Size = New System.Drawing.Size(716, 430)
        Me.sprPartname.TabIndex = 1
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPartname.TextTipAppearance = TipAppearance1
        Me.ToolTip1.SetToolTip(Me.sprPartname, "List of Certificates.")
        '
        'sprPartname_Sheet1
        '
        Me.sprPartname_Sheet1.Reset()
        Me.sprPartname_Sheet1.SheetName = "Sheet1"
        Me.sprPartname_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPartname_Sheet1.ColumnCount = 5
        Me.sprPartname_Sheet1.RowCount = 20
        Me.sprPartname_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Name Of Deductee / Party"
        Me.sprPartname_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Period"
        Me.sprPartname_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Section Code"
        Me.sprPartname_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Form Sr. No."
        Me.sprPartname_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PAN"
        Me.sprPartname_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartname_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPartname_Sheet1.ColumnHeader.Rows.Get(0).Height = 25.0!
        Me.sprPartname_Sheet1.Columns.Get(0).AllowAutoFilter = True
        Me.sprPartname_Sheet1.Columns.Get(0).Label = "Name Of Deductee / Party"
        Me.sprPartname_Sheet1.Columns.Get(0).Locked = True
        Me.sprPartname_Sheet1.Columns.Get(0).Width = 428.0!
        Me.sprPartname_Sheet1.Columns.Get(1).Label = "Period"
        Me.sprPartname_Sheet1.Columns.Get(1).Locked = True
        Me.sprPartname_Sheet1.Columns.Get(1).Width = 121.0!
        Me.sprPartname_Sheet1.Columns.Get(2).Label = "Section Code"
        Me.sprPartname_Sheet1.Columns.Get(2).Locked = True
        Me.sprPartname_Sheet1.Columns.Get(2).Width = 113.0!
        Me.sprPartname_Sheet1.Columns.Get(3).Label = "Form Sr. No."
        Me.sprPartname_Sheet1.Columns.Get(3).Visible = False
        Me.sprPartname_Sheet1.Columns.Get(3).Width = 88.0!
        Me.sprPartname_Sheet1.Columns.Get(4).Label = "PAN"
        Me.sprPartname_Sheet1.Columns.Get(4).Visible = False
        Me.sprPartname_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartname_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        CType(Me.sprPartname_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprPartname_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartname_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPartname_Sheet1.SheetCornerStyleName = "Sr. No."
        Me.sprPartname_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 47)
        Me.Panel1.TabIndex = 10
        '
        'lblDeductorName
        '
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDeductorName.Location = New System.Drawing.Point(4, 22)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(347, 21)
        Me.lblDeductorName.TabIndex = 123
        Me.lblDeductorName.Text = "Label1"
        Me.lblDeductorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(0, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(723, 22)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "Bulk Preview / Print / Export Certificates"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(337, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.TabIndex = 129
        Me.Label3.Text = "Period To"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(179, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Period From"
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.BackColor = System.Drawing.Color.White
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodTo.Location = New System.Drawing.Point(405, 51)
        Me.mskPeriodTo.Mask = "##/##/####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.Size = New System.Drawing.Size(73, 20)
        Me.mskPeriodTo.TabIndex = 127
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.BackColor = System.Drawing.Color.White
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodFrom.Location = New System.Drawing.Point(259, 51)
        Me.mskPeriodFrom.Mask = "##/##/####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.Size = New System.Drawing.Size(73, 20)
        Me.mskPeriodFrom.TabIndex = 126
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(0, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(890, 524)
        Me.Label5.TabIndex = 130
        '
        'cboSectionCode
        '
        Me.cboSectionCode.BackColor = System.Drawing.Color.White
        Me.cboSectionCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSectionCode.ForeColor = System.Drawing.Color.Black
        Me.cboSectionCode.FormattingEnabled = True
        Me.cboSectionCode.Location = New System.Drawing.Point(543, 52)
        Me.cboSectionCode.Name = "cboSectionCode"
        Me.cboSectionCode.Size = New System.Drawing.Size(123, 21)
        Me.cboSectionCode.TabIndex = 132
        Me.ToolTip1.SetToolTip(Me.cboSectionCode, "Select the Section for which you want to Print / Export the Certificates.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(489, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 15)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "Section"
        '
        'btnBulkExport
        '
        Me.btnBulkExport.BackgroundImage = CType(resources.GetObject("btnBulkExport.BackgroundImage"), System.Drawing.Image)
        Me.btnBulkExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBulkExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBulkExport.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBulkExport.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnBulkExport.Location = New System.Drawing.Point(492, 514)
        Me.btnBulkExport.Name = "btnBulkExport"
        Me.btnBulkExport.Size = New System.Drawing.Size(100, 24)
        Me.btnBulkExport.TabIndex = 9
        Me.btnBulkExport.Text = "Bulk Export"
        Me.btnBulkExport.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnBulkExport, "Click here to Export all the certificates from above list.")
        Me.btnBulkExport.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.BackgroundImage = CType(resources.GetObject("cmdExit.BackgroundImage"), System.Drawing.Image)
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdExit.Location = New System.Drawing.Point(598, 514)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(53, 24)
        Me.cmdExit.TabIndex = 4
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.cmdExit, "Click here to Exit from Bulk Preview / Print Utility.")
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdBulPreviewPrint
        '
        Me.cmdBulPreviewPrint.BackgroundImage = CType(resources.GetObject("cmdBulPreviewPrint.BackgroundImage"), System.Drawing.Image)
        Me.cmdBulPreviewPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBulPreviewPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBulPreviewPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBulPreviewPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdBulPreviewPrint.Location = New System.Drawing.Point(349, 514)
        Me.cmdBulPreviewPrint.Name = "cmdBulPreviewPrint"
        Me.cmdBulPreviewPrint.Size = New System.Drawing.Size(129, 24)
        Me.cmdBulPreviewPrint.TabIndex = 3
        Me.cmdBulPreviewPrint.Text = "Bulk Preview / Print"
        Me.cmdBulPreviewPrint.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.cmdBulPreviewPrint, "Click here to Print all the Certificates in above List.")
        Me.cmdBulPreviewPrint.UseVisualStyleBackColor = True
        '
        'btnMergeUtility
        '
        Me.btnMergeUtility.BackgroundImage = CType(resources.GetObject("btnMergeUtility.BackgroundImage"), System.Drawing.Image)
        Me.btnMergeUtility.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMergeUtility.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMergeUtility.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMergeUtility.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnMergeUtility.Location = New System.Drawing.Point(349, 544)
        Me.btnMergeUtility.Name = "btnMergeUtility"
        Me.btnMergeUtility.Size = New System.Drawing.Size(483, 24)
        Me.btnMergeUtility.TabIndex = 135
        Me.btnMergeUtility.Text = "Form 16 Merg Utility for TRACES Part-A && S/w Generated Part-B"
        Me.btnMergeUtility.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnMergeUtility, "Click here to Print all the Certificates in above List.")
        Me.btnMergeUtility.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(4, 573)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(313, 13)
        Me.LinkLabel1.TabIndex = 133
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Circular 04/2013 : Regarding the Issuance of Form 16"
        '
        'chkExportPartB
        '
        Me.chkExportPartB.Checked = True
        Me.chkExportPartB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExportPartB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkExportPartB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExportPartB.Location = New System.Drawing.Point(12, 514)
        Me.chkExportPartB.Name = "chkExportPartB"
        Me.chkExportPartB.Size = New System.Drawing.Size(324, 41)
        Me.chkExportPartB.TabIndex = 134
        Me.chkExportPartB.Text = "Print /Prievew / Bulk Export only Part-B of Form 16 (From FY 2012-13 onwards)"
        Me.chkExportPartB.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreviewPrintSelectedToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(189, 26)
        '
        'PreviewPrintSelectedToolStripMenuItem
        '
        Me.PreviewPrintSelectedToolStripMenuItem.Name = "PreviewPrintSelectedToolStripMenuItem"
        Me.PreviewPrintSelectedToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.PreviewPrintSelectedToolStripMenuItem.Text = "Preview / Print Selected"
        '
        'frmBulk16AForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.btnMergeUtility)
        Me.Controls.Add(Me.chkExportPartB)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.cboSectionCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.sprPartname)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.mskPeriodTo)
        Me.Controls.Add(Me.mskPeriodFrom)
        Me.Controls.Add(Me.cboPeriod)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnBulkExport)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdBulPreviewPrint)
        Me.Controls.Add(Me.Label5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBulk16AForm"
        Me.Text = "Bulk Preview/Print Utility."
        CType(Me.sprPartname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPartname_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdBulPreviewPrint As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents sprPartname As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPartname_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cboPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBulkExport As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mskPeriodTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskPeriodFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboSectionCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkExportPartB As System.Windows.Forms.CheckBox
    Friend WithEvents btnMergeUtility As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PreviewPrintSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
