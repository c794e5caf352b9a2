<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTipsAndTricksManager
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
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Me.sprTipsTricks = New FarPoint.Win.Spread.FpSpread()
        Me.sprTipsTricks_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label17 = New System.Windows.Forms.Label()
        CType(Me.sprTipsTricks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprTipsTricks_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sprTipsTricks
        '
        Me.sprTipsTricks.About = "3.0.2004.2005"
        Me.sprTipsTricks.AccessibleDescription = "sprTipsTricks, Sheet1, Row 0, Column 0, "
        Me.sprTipsTricks.BackColor = System.Drawing.Color.AliceBlue
        Me.sprTipsTricks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTipsTricks.Location = New System.Drawing.Point(8, 69)
        Me.sprTipsTricks.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprTipsTricks.Name = "sprTipsTricks"
        Me.sprTipsTricks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprTipsTricks.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTipsTricks_Sheet1})
        Me.sprTipsTricks.Size = New System.Drawing.Size(1271, 626)
        Me.sprTipsTricks.TabIndex = 1
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprTipsTricks.TextTipAppearance = TipAppearance1
        '
        'sprTipsTricks_Sheet1
        '
        Me.sprTipsTricks_Sheet1.Reset()
        Me.sprTipsTricks_Sheet1.SheetName = "Sheet1"
        Me.sprTipsTricks_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprTipsTricks_Sheet1.ColumnCount = 5
        Me.sprTipsTricks_Sheet1.RowCount = 50
        Me.sprTipsTricks_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTipsTricks_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Tips"
        Me.sprTipsTricks_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTipsTricks_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Tricks"
        Me.sprTipsTricks_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTipsTricks_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Display On Form"
        Me.sprTipsTricks_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTipsTricks_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Whether to Show tips or Not"
        Me.sprTipsTricks_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprTipsTricks_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprTipsTricks_Sheet1.ColumnHeader.Rows.Get(0).Height = 50.0!
        Me.sprTipsTricks_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprTipsTricks_Sheet1.Columns.Get(0).Label = "Tips"
        Me.sprTipsTricks_Sheet1.Columns.Get(0).Width = 342.0!
        Me.sprTipsTricks_Sheet1.Columns.Get(1).Label = "Tricks"
        Me.sprTipsTricks_Sheet1.Columns.Get(1).Width = 325.0!
        Me.sprTipsTricks_Sheet1.Columns.Get(2).Label = "Display On Form"
        Me.sprTipsTricks_Sheet1.Columns.Get(2).Width = 125.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Yes", "No"}
        Me.sprTipsTricks_Sheet1.Columns.Get(3).CellType = ComboBoxCellType1
        Me.sprTipsTricks_Sheet1.Columns.Get(3).Label = "Whether to Show tips or Not"
        Me.sprTipsTricks_Sheet1.Columns.Get(3).Width = 77.0!
        Me.sprTipsTricks_Sheet1.Columns.Get(4).Visible = False
        Me.sprTipsTricks_Sheet1.Columns.Get(4).Width = 118.0!
        Me.sprTipsTricks_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        Me.sprTipsTricks_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprTipsTricks_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprTipsTricks_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprTipsTricks_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprTipsTricks_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprTipsTricks_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(0, 2)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(1280, 27)
        Me.Label17.TabIndex = 118
        Me.Label17.Text = "Tips Management"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmTipsAndTricksManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1371, 718)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.sprTipsTricks)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmTipsAndTricksManager"
        Me.Text = "GalreRen Tips And Trick Manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.sprTipsTricks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTipsTricks_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sprTipsTricks As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprTipsTricks_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
