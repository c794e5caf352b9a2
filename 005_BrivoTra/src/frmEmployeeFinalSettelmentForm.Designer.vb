<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeFinalSettelmentForm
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
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.sprFinalSettlement = New FarPoint.Win.Spread.FpSpread()
        Me.sprFinalSettlement_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1.SuspendLayout()
        CType(Me.sprFinalSettlement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFinalSettlement_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblInfo)
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnExport)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(760, 62)
        Me.Panel1.TabIndex = 1
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.Black
        Me.lblInfo.Location = New System.Drawing.Point(8, 30)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(500, 26)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "To prepare a statement open Monthly Payment Details, select a left employee and choose ""Full and Final Settlement Statement"" from the sheet's menu."
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblTitle.Location = New System.Drawing.Point(8, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(500, 22)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "Full & Final Settlement Statement"
        Me.lblTitle.UseMnemonic = False
        '
        'btnClose
        '
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnClose.Location = New System.Drawing.Point(676, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(72, 24)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnExport.Location = New System.Drawing.Point(598, 18)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(72, 24)
        Me.btnExport.TabIndex = 1
        Me.btnExport.Text = "&Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrint.Location = New System.Drawing.Point(520, 18)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'sprFinalSettlement
        '
        Me.sprFinalSettlement.AccessibleDescription = ""
        Me.sprFinalSettlement.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprFinalSettlement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprFinalSettlement.Location = New System.Drawing.Point(0, 62)
        Me.sprFinalSettlement.Name = "sprFinalSettlement"
        Me.sprFinalSettlement.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprFinalSettlement_Sheet1})
        Me.sprFinalSettlement.Size = New System.Drawing.Size(760, 500)
        Me.sprFinalSettlement.TabIndex = 2
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprFinalSettlement.TextTipAppearance = TipAppearance1
        '
        'sprFinalSettlement_Sheet1
        '
        Me.sprFinalSettlement_Sheet1.Reset()
        Me.sprFinalSettlement_Sheet1.SheetName = "Sheet1"
        Me.sprFinalSettlement_Sheet1.ColumnCount = 4
        Me.sprFinalSettlement_Sheet1.RowCount = 0
        Me.sprFinalSettlement_Sheet1.ColumnHeader.Visible = False
        Me.sprFinalSettlement_Sheet1.Columns.Get(0).Width = 230.0!
        Me.sprFinalSettlement_Sheet1.Columns.Get(1).Width = 110.0!
        Me.sprFinalSettlement_Sheet1.Columns.Get(2).Width = 230.0!
        Me.sprFinalSettlement_Sheet1.Columns.Get(3).Width = 110.0!
        Me.sprFinalSettlement_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprFinalSettlement_Sheet1.RowHeader.Visible = False
        Me.sprFinalSettlement_Sheet1.Rows.Default.Height = 22.0!
        Me.sprFinalSettlement_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmEmployeeFinalSettelmentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(760, 562)
        Me.Controls.Add(Me.sprFinalSettlement)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmEmployeeFinalSettelmentForm"
        Me.Text = "Employee's Full & Final Settlement Statement"
        Me.Panel1.ResumeLayout(False)
        CType(Me.sprFinalSettlement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFinalSettlement_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents sprFinalSettlement As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprFinalSettlement_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
