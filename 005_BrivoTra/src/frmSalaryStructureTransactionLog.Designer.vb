<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSalaryStructureTransactionLog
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.sprTransactionLog = New FarPoint.Win.Spread.FpSpread()
        Me.sprTransactionLog_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        CType(Me.sprTransactionLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTransactionLog_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblHeading)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(950, 64)
        Me.Panel1.TabIndex = 0
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblHeading.Location = New System.Drawing.Point(4, 2)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(940, 20)
        Me.lblHeading.TabIndex = 20
        Me.lblHeading.Text = "Salary Structure Transaction Log"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(4, 29)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(68, 23)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(76, 29)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'sprTransactionLog
        '
        Me.sprTransactionLog.AccessibleDescription = ""
        Me.sprTransactionLog.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprTransactionLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprTransactionLog.Location = New System.Drawing.Point(0, 64)
        Me.sprTransactionLog.Name = "sprTransactionLog"
        Me.sprTransactionLog.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTransactionLog_Sheet1})
        Me.sprTransactionLog.Size = New System.Drawing.Size(950, 480)
        Me.sprTransactionLog.TabIndex = 4
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTransactionLog.TextTipAppearance = TipAppearance1
        '
        'sprTransactionLog_Sheet1
        '
        Me.sprTransactionLog_Sheet1.Reset()
        Me.sprTransactionLog_Sheet1.SheetName = "Sheet1"
        Me.sprTransactionLog_Sheet1.ColumnCount = 8
        Me.sprTransactionLog_Sheet1.RowCount = 0
        Me.sprTransactionLog_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Date"
        Me.sprTransactionLog_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "F.Y."
        Me.sprTransactionLog_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "User"
        Me.sprTransactionLog_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Head"
        Me.sprTransactionLog_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Earning / Deduction"
        Me.sprTransactionLog_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Change"
        Me.sprTransactionLog_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Settings"
        Me.sprTransactionLog_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Earlier Settings"
        Me.sprTransactionLog_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprTransactionLog_Sheet1.Columns.Get(0).Locked = True
        Me.sprTransactionLog_Sheet1.Columns.Get(0).Width = 110.0!
        Me.sprTransactionLog_Sheet1.Columns.Get(1).Locked = True
        Me.sprTransactionLog_Sheet1.Columns.Get(1).Width = 50.0!
        Me.sprTransactionLog_Sheet1.Columns.Get(2).Locked = True
        Me.sprTransactionLog_Sheet1.Columns.Get(2).Width = 80.0!
        Me.sprTransactionLog_Sheet1.Columns.Get(3).Locked = True
        Me.sprTransactionLog_Sheet1.Columns.Get(3).Width = 180.0!
        Me.sprTransactionLog_Sheet1.Columns.Get(4).Locked = True
        Me.sprTransactionLog_Sheet1.Columns.Get(4).Width = 80.0!
        Me.sprTransactionLog_Sheet1.Columns.Get(5).Locked = True
        Me.sprTransactionLog_Sheet1.Columns.Get(5).Width = 70.0!
        Me.sprTransactionLog_Sheet1.Columns.Get(6).Locked = True
        Me.sprTransactionLog_Sheet1.Columns.Get(6).Width = 330.0!
        Me.sprTransactionLog_Sheet1.Columns.Get(7).Locked = True
        Me.sprTransactionLog_Sheet1.Columns.Get(7).Width = 330.0!
        Me.sprTransactionLog_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprTransactionLog_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprTransactionLog_Sheet1.Rows.Default.Height = 22.0!
        Me.sprTransactionLog_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmSalaryStructureTransactionLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(950, 544)
        Me.Controls.Add(Me.sprTransactionLog)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmSalaryStructureTransactionLog"
        Me.Text = "Salary Structure Transaction Log"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprTransactionLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTransactionLog_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents sprTransactionLog As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTransactionLog_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
