<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBulkFormGeneration
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EmptyBorder1 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim EmptyBorder2 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim EmptyBorder3 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim EmptyBorder4 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim EmptyBorder5 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim EmptyBorder6 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim EmptyBorder7 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim EmptyBorder8 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim EmptyBorder9 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim EmptyBorder10 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim EmptyBorder11 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim EmptyBorder12 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType((FarPoint.Win.ComplexBorderSideStyle.Raised Or FarPoint.Win.ComplexBorderSideStyle.Strong), FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType((FarPoint.Win.ComplexBorderSideStyle.Raised Or FarPoint.Win.ComplexBorderSideStyle.Strong), FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType((FarPoint.Win.ComplexBorderSideStyle.Raised Or FarPoint.Win.ComplexBorderSideStyle.Strong), FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType((FarPoint.Win.ComplexBorderSideStyle.Raised Or FarPoint.Win.ComplexBorderSideStyle.Strong), FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType((FarPoint.Win.ComplexBorderSideStyle.Raised Or FarPoint.Win.ComplexBorderSideStyle.Strong), FarPoint.Win.ComplexBorderSideStyle)))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBulkFormGeneration))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboFY = New System.Windows.Forms.ComboBox()
        Me.cboCertificateGenerationType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.sprPartyList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprPartyList = New FarPoint.Win.Spread.FpSpread()
        Me.sprCertificateList = New FarPoint.Win.Spread.FpSpread()
        Me.sprCertificateList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.sprPartyList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPartyList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCertificateList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCertificateList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "F.Y."
        '
        'cboFY
        '
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.FormattingEnabled = True
        Me.cboFY.Location = New System.Drawing.Point(57, 45)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(121, 23)
        Me.cboFY.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cboFY, "Select F.Y. for which you want to generate the Certificates.")
        '
        'cboCertificateGenerationType
        '
        Me.cboCertificateGenerationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCertificateGenerationType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCertificateGenerationType.FormattingEnabled = True
        Me.cboCertificateGenerationType.Items.AddRange(New Object() {"Annualy", "Quarterly", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
        Me.cboCertificateGenerationType.Location = New System.Drawing.Point(332, 45)
        Me.cboCertificateGenerationType.Name = "cboCertificateGenerationType"
        Me.cboCertificateGenerationType.Size = New System.Drawing.Size(176, 23)
        Me.cboCertificateGenerationType.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cboCertificateGenerationType, "Select the Period for which you want to generate the certificates.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(202, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 15)
        Me.Label2.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(189, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Generate Certificate"
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.lblDeductorName)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 39)
        Me.Panel1.TabIndex = 616
        '
        'lblDeductorName
        '
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDeductorName.Location = New System.Drawing.Point(3, 4)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(601, 21)
        Me.lblDeductorName.TabIndex = 0
        Me.lblDeductorName.Text = "Label1"
        Me.lblDeductorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(0, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(605, 23)
        Me.Label24.TabIndex = 121
        Me.Label24.Text = "Certificate Generation"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSave.Location = New System.Drawing.Point(444, 548)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 617
        Me.btnSave.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Click here to Generate certificates for selected Period")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnExit.Location = New System.Drawing.Point(525, 548)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 618
        Me.btnExit.Text = "&Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit.")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'sprPartyList_Sheet1
        '
        Me.sprPartyList_Sheet1.Reset()
        Me.sprPartyList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprPartyList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPartyList_Sheet1.ColumnCount = 4
        Me.sprPartyList_Sheet1.RowCount = 25
        Me.sprPartyList_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartyList_Sheet1.Cells.Get(0, 0).Border = EmptyBorder1
        Me.sprPartyList_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPartyList_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPartyList_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPartyList_Sheet1.Cells.Get(0, 0).Value = "Q1"
        Me.sprPartyList_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartyList_Sheet1.Cells.Get(0, 1).Border = EmptyBorder2
        Me.sprPartyList_Sheet1.Cells.Get(0, 1).CellType = CheckBoxCellType1
        Me.sprPartyList_Sheet1.Cells.Get(0, 1).Locked = False
        Me.sprPartyList_Sheet1.Cells.Get(0, 2).Border = EmptyBorder3
        Me.sprPartyList_Sheet1.Cells.Get(0, 2).ColumnSpan = 2
        Me.sprPartyList_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartyList_Sheet1.Cells.Get(1, 0).Border = EmptyBorder4
        Me.sprPartyList_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPartyList_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPartyList_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPartyList_Sheet1.Cells.Get(1, 0).Value = "Q2"
        Me.sprPartyList_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartyList_Sheet1.Cells.Get(1, 1).Border = EmptyBorder5
        Me.sprPartyList_Sheet1.Cells.Get(1, 1).CellType = CheckBoxCellType2
        Me.sprPartyList_Sheet1.Cells.Get(1, 1).Locked = False
        Me.sprPartyList_Sheet1.Cells.Get(1, 2).Border = EmptyBorder6
        Me.sprPartyList_Sheet1.Cells.Get(1, 2).ColumnSpan = 2
        Me.sprPartyList_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartyList_Sheet1.Cells.Get(2, 0).Border = EmptyBorder7
        Me.sprPartyList_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPartyList_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPartyList_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPartyList_Sheet1.Cells.Get(2, 0).Value = "Q3"
        Me.sprPartyList_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartyList_Sheet1.Cells.Get(2, 1).Border = EmptyBorder8
        Me.sprPartyList_Sheet1.Cells.Get(2, 1).CellType = CheckBoxCellType3
        Me.sprPartyList_Sheet1.Cells.Get(2, 1).Locked = False
        Me.sprPartyList_Sheet1.Cells.Get(2, 2).Border = EmptyBorder9
        Me.sprPartyList_Sheet1.Cells.Get(2, 2).ColumnSpan = 2
        Me.sprPartyList_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartyList_Sheet1.Cells.Get(3, 0).Border = EmptyBorder10
        Me.sprPartyList_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPartyList_Sheet1.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Blue
        Me.sprPartyList_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPartyList_Sheet1.Cells.Get(3, 0).Value = "Q4"
        Me.sprPartyList_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPartyList_Sheet1.Cells.Get(3, 1).Border = EmptyBorder11
        Me.sprPartyList_Sheet1.Cells.Get(3, 1).CellType = CheckBoxCellType4
        Me.sprPartyList_Sheet1.Cells.Get(3, 1).Locked = False
        Me.sprPartyList_Sheet1.Cells.Get(3, 1).Value = False
        Me.sprPartyList_Sheet1.Cells.Get(3, 2).Border = EmptyBorder12
        Me.sprPartyList_Sheet1.Cells.Get(3, 2).ColumnSpan = 2
        Me.sprPartyList_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartyList_Sheet1.Cells.Get(4, 0).Border = ComplexBorder1
        Me.sprPartyList_Sheet1.Cells.Get(4, 0).ColumnSpan = 4
        Me.sprPartyList_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPartyList_Sheet1.Cells.Get(4, 0).Locked = True
        Me.sprPartyList_Sheet1.Cells.Get(4, 0).Value = "Certificate List"
        Me.sprPartyList_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartyList_Sheet1.Cells.Get(5, 0).Border = ComplexBorder2
        Me.sprPartyList_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPartyList_Sheet1.Cells.Get(5, 0).Value = "Party Name"
        Me.sprPartyList_Sheet1.Cells.Get(5, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartyList_Sheet1.Cells.Get(5, 1).Border = ComplexBorder3
        Me.sprPartyList_Sheet1.Cells.Get(5, 1).Value = "PAN"
        Me.sprPartyList_Sheet1.Cells.Get(5, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartyList_Sheet1.Cells.Get(5, 2).Border = ComplexBorder4
        Me.sprPartyList_Sheet1.Cells.Get(5, 2).Value = "Section"
        Me.sprPartyList_Sheet1.Cells.Get(5, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartyList_Sheet1.Cells.Get(5, 3).Border = ComplexBorder5
        Me.sprPartyList_Sheet1.Cells.Get(5, 3).Value = "Period"
        Me.sprPartyList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Quarter"
        Me.sprPartyList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Data Found"
        Me.sprPartyList_Sheet1.ColumnHeader.Cells.Get(0, 2).ColumnSpan = 2
        Me.sprPartyList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Return Type"
        Me.sprPartyList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPartyList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprPartyList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPartyList_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.sprPartyList_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPartyList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPartyList_Sheet1.Columns.Get(0).Label = "Quarter"
        Me.sprPartyList_Sheet1.Columns.Get(0).Locked = True
        Me.sprPartyList_Sheet1.Columns.Get(0).Width = 229.0!
        Me.sprPartyList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPartyList_Sheet1.Columns.Get(1).Label = "Data Found"
        Me.sprPartyList_Sheet1.Columns.Get(1).Locked = True
        Me.sprPartyList_Sheet1.Columns.Get(1).Width = 164.0!
        Me.sprPartyList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPartyList_Sheet1.Columns.Get(2).Label = "Return Type"
        Me.sprPartyList_Sheet1.Columns.Get(2).Locked = False
        Me.sprPartyList_Sheet1.Columns.Get(2).Width = 126.0!
        Me.sprPartyList_Sheet1.Columns.Get(3).Locked = True
        Me.sprPartyList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPartyList_Sheet1.RowHeader.Columns.Get(0).Width = 22.0!
        Me.sprPartyList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprPartyList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprPartyList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPartyList_Sheet1.RowHeader.Visible = False
        Me.sprPartyList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprPartyList_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Return to default reference style for future sheets
        Me.sprPartyList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprPartyList
        '
        Me.sprPartyList.About = "3.0.2004.2005"
        Me.sprPartyList.AccessibleDescription = "sprPartyList, Sheet1, Row 0, Column 0, Q1"
        Me.sprPartyList.BackColor = System.Drawing.Color.GhostWhite
        Me.sprPartyList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPartyList.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprPartyList.EditModeReplace = True
        Me.sprPartyList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprPartyList.Location = New System.Drawing.Point(6, 73)
        Me.sprPartyList.Name = "sprPartyList"
        Me.sprPartyList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPartyList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPartyList_Sheet1})
        Me.sprPartyList.Size = New System.Drawing.Size(598, 470)
        Me.sprPartyList.TabIndex = 615
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPartyList.TextTipAppearance = TipAppearance1
        Me.ToolTip1.SetToolTip(Me.sprPartyList, "List of quarters for which data is present ")
        '
        'sprCertificateList
        '
        Me.sprCertificateList.About = "3.0.2004.2005"
        Me.sprCertificateList.AccessibleDescription = "sprCertificateList, Sheet1, Row 0, Column 0, "
        Me.sprCertificateList.BackColor = System.Drawing.Color.GhostWhite
        Me.sprCertificateList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprCertificateList.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprCertificateList.EditModeReplace = True
        Me.sprCertificateList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCertificateList.Location = New System.Drawing.Point(6, 223)
        Me.sprCertificateList.Name = "sprCertificateList"
        Me.sprCertificateList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprCertificateList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCertificateList_Sheet1})
        Me.sprCertificateList.Size = New System.Drawing.Size(598, 320)
        Me.sprCertificateList.TabIndex = 619
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprCertificateList.TextTipAppearance = TipAppearance2
        Me.ToolTip1.SetToolTip(Me.sprCertificateList, "List of Certificates for selected period")
        '
        'sprCertificateList_Sheet1
        '
        Me.sprCertificateList_Sheet1.Reset()
        Me.sprCertificateList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprCertificateList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCertificateList_Sheet1.ColumnCount = 4
        Me.sprCertificateList_Sheet1.RowCount = 25
        Me.sprCertificateList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Quarter"
        Me.sprCertificateList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Data Found"
        Me.sprCertificateList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Return Type"
        Me.sprCertificateList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCertificateList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprCertificateList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprCertificateList_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.sprCertificateList_Sheet1.ColumnHeader.Visible = False
        Me.sprCertificateList_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprCertificateList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCertificateList_Sheet1.Columns.Get(0).Label = "Quarter"
        Me.sprCertificateList_Sheet1.Columns.Get(0).Locked = True
        Me.sprCertificateList_Sheet1.Columns.Get(0).Width = 229.0!
        Me.sprCertificateList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCertificateList_Sheet1.Columns.Get(1).Label = "Data Found"
        Me.sprCertificateList_Sheet1.Columns.Get(1).Locked = True
        Me.sprCertificateList_Sheet1.Columns.Get(1).Width = 164.0!
        Me.sprCertificateList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCertificateList_Sheet1.Columns.Get(2).Label = "Return Type"
        Me.sprCertificateList_Sheet1.Columns.Get(2).Locked = True
        Me.sprCertificateList_Sheet1.Columns.Get(2).Width = 126.0!
        Me.sprCertificateList_Sheet1.Columns.Get(3).Locked = True
        Me.sprCertificateList_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCertificateList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprCertificateList_Sheet1.RowHeader.Columns.Get(0).Width = 22.0!
        Me.sprCertificateList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprCertificateList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Navy
        Me.sprCertificateList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprCertificateList_Sheet1.RowHeader.Visible = False
        Me.sprCertificateList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprCertificateList_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Return to default reference style for future sheets
        Me.sprCertificateList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(604, 537)
        Me.Label4.TabIndex = 620
        '
        'frmBulkFormGeneration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.sprCertificateList)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.sprPartyList)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboCertificateGenerationType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboFY)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBulkFormGeneration"
        Me.Text = "Bulk Form Generation"
        Me.Panel1.ResumeLayout(False)
        CType(Me.sprPartyList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPartyList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCertificateList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCertificateList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private components As System.ComponentModel.IContainer
End Class
