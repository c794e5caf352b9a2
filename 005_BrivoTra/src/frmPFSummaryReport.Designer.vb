<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPFSummaryReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim LineBorder22 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder23 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder24 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder25 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder26 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder27 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder28 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim LineBorder15 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder16 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder17 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder18 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder19 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder20 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder21 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPFSummaryReport))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.sprDues = New FarPoint.Win.Spread.FpSpread()
        Me.cntMenustrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprDues_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.sprPayment = New FarPoint.Win.Spread.FpSpread()
        Me.sprPayment_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEsttName = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprDues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntMenustrip.SuspendLayout()
        CType(Me.sprDues_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.sprPayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPayment_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(910, 21)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(743, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PF Summary Report For The FY "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.sprDues)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(875, 316)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "DUES"
        '
        'sprDues
        '
        Me.sprDues.About = "3.0.2004.2005"
        Me.sprDues.AccessibleDescription = "sprDues, Sheet1, Row 0, Column 0, "
        Me.sprDues.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprDues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprDues.ContextMenuStrip = Me.cntMenustrip
        Me.sprDues.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDues.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprDues.Location = New System.Drawing.Point(8, 16)
        Me.sprDues.Name = "sprDues"
        Me.sprDues.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDues.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDues_Sheet1})
        Me.sprDues.Size = New System.Drawing.Size(853, 293)
        Me.sprDues.TabIndex = 0
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDues.TextTipAppearance = TipAppearance3
        Me.sprDues.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'cntMenustrip
        '
        Me.cntMenustrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcelToolStripMenuItem, Me.PrintToolStripMenuItem})
        Me.cntMenustrip.Name = "cntMenustrip"
        Me.cntMenustrip.Size = New System.Drawing.Size(150, 48)
        '
        'ExcelToolStripMenuItem
        '
        Me.ExcelToolStripMenuItem.Name = "ExcelToolStripMenuItem"
        Me.ExcelToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ExcelToolStripMenuItem.Text = "Export To Excel"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'sprDues_Sheet1
        '
        Me.sprDues_Sheet1.Reset()
        Me.sprDues_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprDues_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDues_Sheet1.ColumnCount = 8
        Me.sprDues_Sheet1.RowCount = 13
        Me.sprDues_Sheet1.AlternatingRows.Get(0).BackColor = System.Drawing.Color.Snow
        Me.sprDues_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprDues_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(0, 0).Value = "APR"
        Me.sprDues_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(1, 0).Value = "MAY"
        Me.sprDues_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(2, 0).Value = "JUN"
        Me.sprDues_Sheet1.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(3, 0).Value = "JUL"
        Me.sprDues_Sheet1.Cells.Get(4, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(4, 0).Value = "AUG"
        Me.sprDues_Sheet1.Cells.Get(5, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(5, 0).Value = "SEP"
        Me.sprDues_Sheet1.Cells.Get(6, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(6, 0).Value = "OCT"
        Me.sprDues_Sheet1.Cells.Get(7, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(7, 0).Value = "NOV"
        Me.sprDues_Sheet1.Cells.Get(8, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(8, 0).Value = "DEC"
        Me.sprDues_Sheet1.Cells.Get(9, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(9, 0).Value = "JAN"
        Me.sprDues_Sheet1.Cells.Get(10, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(10, 0).Value = "FEB"
        Me.sprDues_Sheet1.Cells.Get(11, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(11, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(11, 0).Value = "MAR"
        Me.sprDues_Sheet1.Cells.Get(12, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprDues_Sheet1.Cells.Get(12, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Cells.Get(12, 0).Value = "Total"
        Me.sprDues_Sheet1.Cells.Get(12, 1).Border = LineBorder22
        Me.sprDues_Sheet1.Cells.Get(12, 2).Border = LineBorder23
        Me.sprDues_Sheet1.Cells.Get(12, 3).Border = LineBorder24
        Me.sprDues_Sheet1.Cells.Get(12, 4).Border = LineBorder25
        Me.sprDues_Sheet1.Cells.Get(12, 5).Border = LineBorder26
        Me.sprDues_Sheet1.Cells.Get(12, 6).Border = LineBorder27
        Me.sprDues_Sheet1.Cells.Get(12, 7).Border = LineBorder28
        Me.sprDues_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Month"
        Me.sprDues_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "No. of Employees"
        Me.sprDues_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Wages"
        Me.sprDues_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "A/c No. 1"
        Me.sprDues_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "A/c No. 10"
        Me.sprDues_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "A/c No. 2"
        Me.sprDues_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "A/c No. 21"
        Me.sprDues_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "A/c No. 22"
        Me.sprDues_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDues_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprDues_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDues_Sheet1.ColumnHeader.Rows.Get(0).Height = 31.0!
        Me.sprDues_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FloralWhite
        Me.sprDues_Sheet1.Columns.Get(0).Label = "Month"
        Me.sprDues_Sheet1.Columns.Get(0).Width = 61.0!
        Me.sprDues_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDues_Sheet1.Columns.Get(1).Label = "No. of Employees"
        Me.sprDues_Sheet1.Columns.Get(1).Width = 71.0!
        Me.sprDues_Sheet1.Columns.Get(2).Label = "Wages"
        Me.sprDues_Sheet1.Columns.Get(2).Width = 100.0!
        Me.sprDues_Sheet1.Columns.Get(4).Label = "A/c No. 10"
        Me.sprDues_Sheet1.Columns.Get(4).Width = 76.0!
        Me.sprDues_Sheet1.Columns.Get(5).Label = "A/c No. 2"
        Me.sprDues_Sheet1.Columns.Get(5).Width = 66.0!
        Me.sprDues_Sheet1.Columns.Get(6).Label = "A/c No. 21"
        Me.sprDues_Sheet1.Columns.Get(6).Width = 77.0!
        Me.sprDues_Sheet1.Columns.Get(7).Label = "A/c No. 22"
        Me.sprDues_Sheet1.Columns.Get(7).Width = 75.0!
        Me.sprDues_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        CType(Me.sprDues_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.sprDues_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDues_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprDues_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDues_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDues_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprDues_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.sprPayment)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 361)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(875, 319)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PAYMENT"
        '
        'sprPayment
        '
        Me.sprPayment.About = "3.0.2004.2005"
        Me.sprPayment.AccessibleDescription = "sprPayment, Sheet1, Row 0, Column 0, APR"
        Me.sprPayment.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPayment.ContextMenuStrip = Me.cntMenustrip
        Me.sprPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPayment.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprPayment.Location = New System.Drawing.Point(8, 17)
        Me.sprPayment.Name = "sprPayment"
        Me.sprPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPayment.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPayment_Sheet1})
        Me.sprPayment.Size = New System.Drawing.Size(853, 294)
        Me.sprPayment.TabIndex = 0
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPayment.TextTipAppearance = TipAppearance2
        Me.sprPayment.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprPayment_Sheet1
        '
        Me.sprPayment_Sheet1.Reset()
        Me.sprPayment_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPayment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPayment_Sheet1.ColumnCount = 10
        Me.sprPayment_Sheet1.RowCount = 13
        Me.sprPayment_Sheet1.AlternatingRows.Get(0).BackColor = System.Drawing.Color.Snow
        Me.sprPayment_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprPayment_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(0, 0).Value = "APR"
        Me.sprPayment_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(1, 0).Value = "MAY"
        Me.sprPayment_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(2, 0).Value = "JUN"
        Me.sprPayment_Sheet1.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(3, 0).Value = "JUL"
        Me.sprPayment_Sheet1.Cells.Get(4, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(4, 0).Value = "AUG"
        Me.sprPayment_Sheet1.Cells.Get(5, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(5, 0).Value = "SEP"
        Me.sprPayment_Sheet1.Cells.Get(6, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(6, 0).Value = "OCT"
        Me.sprPayment_Sheet1.Cells.Get(7, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(7, 0).Value = "NOV"
        Me.sprPayment_Sheet1.Cells.Get(8, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(8, 0).Value = "DEC"
        Me.sprPayment_Sheet1.Cells.Get(9, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(9, 0).Value = "JAN"
        Me.sprPayment_Sheet1.Cells.Get(10, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(10, 0).Value = "FEB"
        Me.sprPayment_Sheet1.Cells.Get(11, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(11, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(11, 0).Value = "MAR"
        Me.sprPayment_Sheet1.Cells.Get(12, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPayment_Sheet1.Cells.Get(12, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Cells.Get(12, 0).Value = "Total"
        Me.sprPayment_Sheet1.Cells.Get(12, 1).Border = LineBorder15
        Me.sprPayment_Sheet1.Cells.Get(12, 2).Border = LineBorder16
        Me.sprPayment_Sheet1.Cells.Get(12, 3).Border = LineBorder17
        Me.sprPayment_Sheet1.Cells.Get(12, 4).Border = LineBorder18
        Me.sprPayment_Sheet1.Cells.Get(12, 5).Border = LineBorder19
        Me.sprPayment_Sheet1.Cells.Get(12, 6).Border = LineBorder20
        Me.sprPayment_Sheet1.Cells.Get(12, 7).Border = LineBorder21
        Me.sprPayment_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Month"
        Me.sprPayment_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "No. of Employees"
        Me.sprPayment_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Wages"
        Me.sprPayment_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "A/c No. 1"
        Me.sprPayment_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "A/c No. 10"
        Me.sprPayment_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "A/c No. 2"
        Me.sprPayment_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "A/c No. 21"
        Me.sprPayment_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "A/c No. 22"
        Me.sprPayment_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Date of Payment"
        Me.sprPayment_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Remarks"
        Me.sprPayment_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPayment_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprPayment_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPayment_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.sprPayment_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FloralWhite
        Me.sprPayment_Sheet1.Columns.Get(0).Label = "Month"
        Me.sprPayment_Sheet1.Columns.Get(0).Width = 61.0!
        Me.sprPayment_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayment_Sheet1.Columns.Get(1).Label = "No. of Employees"
        Me.sprPayment_Sheet1.Columns.Get(1).Width = 71.0!
        Me.sprPayment_Sheet1.Columns.Get(2).Label = "Wages"
        Me.sprPayment_Sheet1.Columns.Get(2).Width = 100.0!
        Me.sprPayment_Sheet1.Columns.Get(4).Label = "A/c No. 10"
        Me.sprPayment_Sheet1.Columns.Get(4).Width = 76.0!
        Me.sprPayment_Sheet1.Columns.Get(5).Label = "A/c No. 2"
        Me.sprPayment_Sheet1.Columns.Get(5).Width = 66.0!
        Me.sprPayment_Sheet1.Columns.Get(6).Label = "A/c No. 21"
        Me.sprPayment_Sheet1.Columns.Get(6).Width = 77.0!
        Me.sprPayment_Sheet1.Columns.Get(7).Label = "A/c No. 22"
        Me.sprPayment_Sheet1.Columns.Get(7).Width = 75.0!
        Me.sprPayment_Sheet1.Columns.Get(8).Label = "Date of Payment"
        Me.sprPayment_Sheet1.Columns.Get(8).Width = 96.0!
        Me.sprPayment_Sheet1.Columns.Get(9).Label = "Remarks"
        Me.sprPayment_Sheet1.Columns.Get(9).Width = 133.0!
        Me.sprPayment_Sheet1.GrayAreaBackColor = System.Drawing.Color.WhiteSmoke
        CType(Me.sprPayment_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.sprPayment_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPayment_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprPayment_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPayment_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprPayment_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPayment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Establishment Name"
        '
        'txtEsttName
        '
        Me.txtEsttName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEsttName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEsttName.Location = New System.Drawing.Point(152, 25)
        Me.txtEsttName.Name = "txtEsttName"
        Me.txtEsttName.Size = New System.Drawing.Size(511, 21)
        Me.txtEsttName.TabIndex = 4
        '
        'frmPFSummaryReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(912, 753)
        Me.Controls.Add(Me.txtEsttName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPFSummaryReport"
        Me.Text = "frmPFSummaryReport"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.sprDues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntMenustrip.ResumeLayout(False)
        CType(Me.sprDues_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.sprPayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPayment_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents sprDues As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprDues_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents sprPayment As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPayment_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEsttName As System.Windows.Forms.TextBox
    Friend WithEvents cntMenustrip As ContextMenuStrip
    Friend WithEvents ExcelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As ToolStripMenuItem
End Class
