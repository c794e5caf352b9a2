<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangePan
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
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChangePan))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprPANList = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprPANList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ExportSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.sprPANList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprPANList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sprPANList
        '
        Me.sprPANList.About = "3.0.2004.2005"
        Me.sprPANList.AccessibleDescription = "sprPANList, Sheet1, Row 0, Column 0, "
        Me.sprPANList.BackColor = System.Drawing.Color.Transparent
        Me.sprPANList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPANList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprPANList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPANList.Location = New System.Drawing.Point(2, 34)
        Me.sprPANList.Name = "sprPANList"
        Me.sprPANList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPANList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPANList_Sheet1})
        Me.sprPANList.Size = New System.Drawing.Size(644, 422)
        Me.sprPANList.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPANList.TextTipAppearance = TipAppearance1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.ExportSheetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(187, 70)
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(186, 22)
        Me.mnuPrint.Text = "Print / Preview Sheet"
        '
        'sprPANList_Sheet1
        '
        Me.sprPANList_Sheet1.Reset()
        Me.sprPANList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPANList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPANList_Sheet1.ColumnCount = 5
        Me.sprPANList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprPANList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Select Pan"
        Me.sprPANList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Name"
        Me.sprPANList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN From Transaction"
        Me.sprPANList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PAN From Master Data"
        Me.sprPANList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.sprPANList_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPANList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprPANList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPANList_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprPANList_Sheet1.Columns.Get(0).Visible = False
        Me.sprPANList_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.Transparent
        CheckBoxCellType1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        Me.sprPANList_Sheet1.Columns.Get(1).CellType = CheckBoxCellType1
        Me.sprPANList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPANList_Sheet1.Columns.Get(1).Label = "Select Pan"
        Me.sprPANList_Sheet1.Columns.Get(1).Width = 81.0!
        Me.sprPANList_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.Transparent
        Me.sprPANList_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPANList_Sheet1.Columns.Get(2).Label = "Name"
        Me.sprPANList_Sheet1.Columns.Get(2).Locked = True
        Me.sprPANList_Sheet1.Columns.Get(2).Width = 225.0!
        Me.sprPANList_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.Transparent
        TextCellType1.MaxLength = 10
        Me.sprPANList_Sheet1.Columns.Get(3).CellType = TextCellType1
        Me.sprPANList_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPANList_Sheet1.Columns.Get(3).Label = "PAN From Transaction"
        Me.sprPANList_Sheet1.Columns.Get(3).Locked = True
        Me.sprPANList_Sheet1.Columns.Get(3).Width = 149.0!
        Me.sprPANList_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.Transparent
        TextCellType2.MaxLength = 10
        Me.sprPANList_Sheet1.Columns.Get(4).CellType = TextCellType2
        Me.sprPANList_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPANList_Sheet1.Columns.Get(4).Label = "PAN From Master Data"
        Me.sprPANList_Sheet1.Columns.Get(4).Locked = True
        Me.sprPANList_Sheet1.Columns.Get(4).Width = 170.0!
        Me.sprPANList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPANList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.sprPANList_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPANList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprPANList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPANList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.Both
        Me.sprPANList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.sprPANList_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPANList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblPeriod.Location = New System.Drawing.Point(2, 9)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(136, 13)
        Me.lblPeriod.TabIndex = 1
        Me.lblPeriod.Text = "Invalid PAN For Period"
        '
        'btnUpdate
        '
        Me.btnUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdate.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnUpdate.Location = New System.Drawing.Point(414, 460)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(146, 24)
        Me.btnUpdate.TabIndex = 2
        Me.btnUpdate.Text = "Update Selected PAN"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancel.Location = New System.Drawing.Point(566, 460)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(78, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ExportSheetToolStripMenuItem
        '
        Me.ExportSheetToolStripMenuItem.Name = "ExportSheetToolStripMenuItem"
        Me.ExportSheetToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ExportSheetToolStripMenuItem.Text = "Export Sheet"
        '
        'frmChangePan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(647, 491)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.sprPANList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChangePan"
        Me.Text = "PAN Correction Utility."
        CType(Me.sprPANList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprPANList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPANList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents sprPANList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
