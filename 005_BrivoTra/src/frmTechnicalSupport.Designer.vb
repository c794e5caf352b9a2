<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTechnicalSupport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTechnicalSupport))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.sprAttaindenceReg = New FarPoint.Win.Spread.FpSpread()
        Me.sprAttaindenceReg_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprAttaindenceReg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprAttaindenceReg_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Support Options"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.sprAttaindenceReg)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1016, 741)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'sprAttaindenceReg
        '
        Me.sprAttaindenceReg.About = "3.0.2004.2005"
        Me.sprAttaindenceReg.AccessibleDescription = "sprAttaindenceReg, Sheet1, Row 0, Column 0, Corporate Office (Central City)"
        Me.sprAttaindenceReg.BackColor = System.Drawing.Color.Transparent
        Me.sprAttaindenceReg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.sprAttaindenceReg.EditModeReplace = True
        Me.sprAttaindenceReg.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAttaindenceReg.Location = New System.Drawing.Point(16, 117)
        Me.sprAttaindenceReg.Name = "sprAttaindenceReg"
        Me.sprAttaindenceReg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAttaindenceReg.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAttaindenceReg_Sheet1})
        Me.sprAttaindenceReg.Size = New System.Drawing.Size(925, 146)
        Me.sprAttaindenceReg.TabIndex = 79
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAttaindenceReg.TextTipAppearance = TipAppearance1
        Me.sprAttaindenceReg.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprAttaindenceReg_Sheet1
        '
        Me.sprAttaindenceReg_Sheet1.Reset()
        Me.sprAttaindenceReg_Sheet1.SheetName = "Sheet1"
        Me.sprAttaindenceReg_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAttaindenceReg_Sheet1.ColumnCount = 3
        Me.sprAttaindenceReg_Sheet1.RowCount = 5
        Me.sprAttaindenceReg_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Gainsboro, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.WhiteSmoke, False, False, False, True, True)
        Me.sprAttaindenceReg_Sheet1.AlternatingRows.Get(0).BackColor = System.Drawing.Color.White
        Me.sprAttaindenceReg_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.White
        Me.sprAttaindenceReg_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(0, 0).Value = "Corporate Office (Central City)"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(0, 1).Value = """Sample House"" , Near City Park, Main Road, Central City"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(0, 2).Value = "(000) 5550100 (100 Lines)"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(1, 0).Value = "Western Office"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(1, 1).Value = "#101, 1st Floor, Building No. 1, Sample Plaza, Station Road, West City - 000 001"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(1, 2).Value = "(000) 5550101, 5550102"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(2, 0).Value = "Northern Office"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(2, 1).Value = "#201-202, Sample Chambers, Market Road, North City - 000 002"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprAttaindenceReg_Sheet1.Cells.Get(2, 2).Value = "(000) 5550103, 5550104"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(3, 0).Value = "Eastern Office"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(3, 1).Value = "Room No A-1, 2nd Floor, Sample Street, East City - 000 003"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(3, 2).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(3, 2).Value = "(000) 5550105"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(3, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(4, 0).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(4, 0).Value = "Southern Office"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(4, 1).Value = "301-B, Wing A, Sample Towers, 1st Main Road, South City "
        Me.sprAttaindenceReg_Sheet1.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.Cells.Get(4, 2).Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.Cells.Get(4, 2).Value = "(000) 5550106, 5550107"
        Me.sprAttaindenceReg_Sheet1.Cells.Get(4, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Branch"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Address"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Phone No."
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAttaindenceReg_Sheet1.ColumnHeader.Rows.Get(0).Height = 21.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(0).Label = "Branch"
        Me.sprAttaindenceReg_Sheet1.Columns.Get(0).Locked = True
        Me.sprAttaindenceReg_Sheet1.Columns.Get(0).Width = 163.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(1).Label = "Address"
        Me.sprAttaindenceReg_Sheet1.Columns.Get(1).Locked = True
        Me.sprAttaindenceReg_Sheet1.Columns.Get(1).Width = 500.0!
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).Label = "Phone No."
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).Locked = True
        Me.sprAttaindenceReg_Sheet1.Columns.Get(2).Width = 262.0!
        Me.sprAttaindenceReg_Sheet1.FrozenColumnCount = 2
        Me.sprAttaindenceReg_Sheet1.RowHeader.AutoTextIndex = 0
        Me.sprAttaindenceReg_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprAttaindenceReg_Sheet1.RowHeader.Columns.Get(0).Width = 28.0!
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprAttaindenceReg_Sheet1.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAttaindenceReg_Sheet1.Rows.Default.Height = 25.0!
        Me.sprAttaindenceReg_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.Both
        Me.sprAttaindenceReg_Sheet1.SheetCornerStyleName = "Emp ID"
        Me.sprAttaindenceReg_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprAttaindenceReg_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprAttaindenceReg.SetViewportLeftColumn(0, 0, 2)
        Me.sprAttaindenceReg.SetActiveViewport(0, 0, -1)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(178, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(267, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Submit your incident over the phone  at -"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(154, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "2. Telephonic Supoort :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(423, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(183, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "corporatesupport@vendor.example"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(131, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(297, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "To ask && get a feedback over mail write us at "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "1. Mail Support :"
        '
        'frmTechnicalSupport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTechnicalSupport"
        Me.Text = "Technical Help"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sprAttaindenceReg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAttaindenceReg_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents sprAttaindenceReg As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAttaindenceReg_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
