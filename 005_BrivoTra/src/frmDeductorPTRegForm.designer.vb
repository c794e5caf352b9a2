<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeductorPTRegForm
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
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance33 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeductorPTRegForm))
        Me.lbldeductorname = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.mskPTREGDate = New System.Windows.Forms.MaskedTextBox
        Me.Label150 = New System.Windows.Forms.Label
        Me.txtEnrollmentNo = New System.Windows.Forms.TextBox
        Me.txtBSTRCNo = New System.Windows.Forms.TextBox
        Me.txtPTRegNo = New System.Windows.Forms.TextBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.btnCancelPTDetails = New System.Windows.Forms.Button
        Me.btnSavePTDetails = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sprStateWisePTRegDetails = New FarPoint.Win.Spread.FpSpread
        Me.sprStateWisePTRegDetails_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox13.SuspendLayout()
        CType(Me.sprStateWisePTRegDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprStateWisePTRegDetails_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbldeductorname
        '
        Me.lbldeductorname.BackColor = System.Drawing.Color.Transparent
        Me.lbldeductorname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldeductorname.ForeColor = System.Drawing.Color.BlueViolet
        Me.lbldeductorname.Location = New System.Drawing.Point(149, 54)
        Me.lbldeductorname.Name = "lbldeductorname"
        Me.lbldeductorname.Size = New System.Drawing.Size(716, 18)
        Me.lbldeductorname.TabIndex = 61
        Me.lbldeductorname.Text = "PF / ESIC Details of Establishment"
        Me.lbldeductorname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.mskPTREGDate)
        Me.GroupBox13.Controls.Add(Me.Label150)
        Me.GroupBox13.Controls.Add(Me.txtEnrollmentNo)
        Me.GroupBox13.Controls.Add(Me.txtBSTRCNo)
        Me.GroupBox13.Controls.Add(Me.txtPTRegNo)
        Me.GroupBox13.Controls.Add(Me.Label120)
        Me.GroupBox13.Controls.Add(Me.Label119)
        Me.GroupBox13.Controls.Add(Me.Label118)
        Me.GroupBox13.Controls.Add(Me.Label117)
        Me.GroupBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox13.Location = New System.Drawing.Point(20, 538)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(312, 191)
        Me.GroupBox13.TabIndex = 62
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Visible = False
        '
        'mskPTREGDate
        '
        Me.mskPTREGDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPTREGDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPTREGDate.Location = New System.Drawing.Point(160, 89)
        Me.mskPTREGDate.Mask = "##/##/####"
        Me.mskPTREGDate.Name = "mskPTREGDate"
        Me.mskPTREGDate.Size = New System.Drawing.Size(149, 20)
        Me.mskPTREGDate.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.mskPTREGDate, "Registration Date.")
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.BackColor = System.Drawing.Color.Transparent
        Me.Label150.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.ForeColor = System.Drawing.Color.Black
        Me.Label150.Location = New System.Drawing.Point(7, 90)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(105, 15)
        Me.Label150.TabIndex = 55
        Me.Label150.Text = "Registration Date "
        '
        'txtEnrollmentNo
        '
        Me.txtEnrollmentNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEnrollmentNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEnrollmentNo.Location = New System.Drawing.Point(160, 66)
        Me.txtEnrollmentNo.MaxLength = 50
        Me.txtEnrollmentNo.Name = "txtEnrollmentNo"
        Me.txtEnrollmentNo.Size = New System.Drawing.Size(149, 20)
        Me.txtEnrollmentNo.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtEnrollmentNo, "Enrollment Certificate No. (Maximum  25 Characters)")
        '
        'txtBSTRCNo
        '
        Me.txtBSTRCNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBSTRCNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBSTRCNo.Location = New System.Drawing.Point(160, 43)
        Me.txtBSTRCNo.MaxLength = 50
        Me.txtBSTRCNo.Name = "txtBSTRCNo"
        Me.txtBSTRCNo.Size = New System.Drawing.Size(149, 20)
        Me.txtBSTRCNo.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtBSTRCNo, "R.C. No ( Maximunm 25 Charaters)")
        '
        'txtPTRegNo
        '
        Me.txtPTRegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPTRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPTRegNo.Location = New System.Drawing.Point(160, 20)
        Me.txtPTRegNo.MaxLength = 50
        Me.txtPTRegNo.Name = "txtPTRegNo"
        Me.txtPTRegNo.Size = New System.Drawing.Size(149, 20)
        Me.txtPTRegNo.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtPTRegNo, "Registration No. (Maximum 25 Charatcters)")
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Black
        Me.Label120.Location = New System.Drawing.Point(7, 83)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(0, 15)
        Me.Label120.TabIndex = 49
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.Black
        Me.Label119.Location = New System.Drawing.Point(7, 65)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(143, 15)
        Me.Label119.TabIndex = 48
        Me.Label119.Text = "Enrolment Certificate No."
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.Black
        Me.Label118.Location = New System.Drawing.Point(7, 43)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(91, 15)
        Me.Label118.TabIndex = 47
        Me.Label118.Text = "R.C. No. (if any)"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.Black
        Me.Label117.Location = New System.Drawing.Point(7, 19)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(122, 15)
        Me.Label117.TabIndex = 46
        Me.Label117.Text = "P.T.  Registration No."
        '
        'btnCancelPTDetails
        '
        Me.btnCancelPTDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancelPTDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelPTDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCancelPTDetails.Location = New System.Drawing.Point(503, 346)
        Me.btnCancelPTDetails.Name = "btnCancelPTDetails"
        Me.btnCancelPTDetails.Size = New System.Drawing.Size(67, 24)
        Me.btnCancelPTDetails.TabIndex = 5
        Me.btnCancelPTDetails.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.btnCancelPTDetails, "Cancel Without Saving Details")
        Me.btnCancelPTDetails.UseVisualStyleBackColor = True
        '
        'btnSavePTDetails
        '
        Me.btnSavePTDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSavePTDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSavePTDetails.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSavePTDetails.Location = New System.Drawing.Point(435, 346)
        Me.btnSavePTDetails.Name = "btnSavePTDetails"
        Me.btnSavePTDetails.Size = New System.Drawing.Size(67, 24)
        Me.btnSavePTDetails.TabIndex = 4
        Me.btnSavePTDetails.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.btnSavePTDetails, "Click To save PT Registration Details")
        Me.btnSavePTDetails.UseVisualStyleBackColor = True
        '
        'sprStateWisePTRegDetails
        '
        Me.sprStateWisePTRegDetails.About = "3.0.2004.2005"
        Me.sprStateWisePTRegDetails.AccessibleDescription = "sprStateWisePTRegDetails, Sheet1, Row 0, Column 0, "
        Me.sprStateWisePTRegDetails.BackColor = System.Drawing.Color.Transparent
        Me.sprStateWisePTRegDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprStateWisePTRegDetails.EditModeReplace = True
        Me.sprStateWisePTRegDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprStateWisePTRegDetails.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprStateWisePTRegDetails.Location = New System.Drawing.Point(148, 90)
        Me.sprStateWisePTRegDetails.Name = "sprStateWisePTRegDetails"
        Me.sprStateWisePTRegDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprStateWisePTRegDetails.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprStateWisePTRegDetails_Sheet1})
        Me.sprStateWisePTRegDetails.Size = New System.Drawing.Size(718, 228)
        Me.sprStateWisePTRegDetails.TabIndex = 63
        TipAppearance33.BackColor = System.Drawing.SystemColors.Info
        TipAppearance33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance33.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprStateWisePTRegDetails.TextTipAppearance = TipAppearance33
        Me.ToolTip1.SetToolTip(Me.sprStateWisePTRegDetails, "Transaction Details.")
        '
        'sprStateWisePTRegDetails_Sheet1
        '
        Me.sprStateWisePTRegDetails_Sheet1.Reset()
        Me.sprStateWisePTRegDetails_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprStateWisePTRegDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprStateWisePTRegDetails_Sheet1.ColumnCount = 5
        Me.sprStateWisePTRegDetails_Sheet1.RowCount = 10
        Me.sprStateWisePTRegDetails_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "State"
        Me.sprStateWisePTRegDetails_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "PT Reg. No."
        Me.sprStateWisePTRegDetails_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "R.C. No. (if any)"
        Me.sprStateWisePTRegDetails_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Enrolment Certificate No."
        Me.sprStateWisePTRegDetails_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Registration Date"
        Me.sprStateWisePTRegDetails_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprStateWisePTRegDetails_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprStateWisePTRegDetails_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprStateWisePTRegDetails_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprStateWisePTRegDetails_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(0).Label = "State"
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(0).Locked = False
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(0).Width = 184.0!
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(1).Label = "PT Reg. No."
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(1).Locked = False
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(1).Width = 79.0!
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(2).Label = "R.C. No. (if any)"
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(2).Locked = False
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(2).Width = 123.0!
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(3).Label = "Enrolment Certificate No."
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(3).Locked = False
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(3).Width = 157.0!
        MaskCellType1.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType1.Mask = "##/##/####"
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(4).CellType = MaskCellType1
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(4).Label = "Registration Date"
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(4).Locked = False
        Me.sprStateWisePTRegDetails_Sheet1.Columns.Get(4).Width = 128.0!
        Me.sprStateWisePTRegDetails_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprStateWisePTRegDetails_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprStateWisePTRegDetails_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprStateWisePTRegDetails_Sheet1.RowHeader.Columns.Get(0).Width = 28.0!
        Me.sprStateWisePTRegDetails_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprStateWisePTRegDetails_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprStateWisePTRegDetails_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprStateWisePTRegDetails_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprStateWisePTRegDetails_Sheet1.Rows.Get(8).Height = 18.0!
        Me.sprStateWisePTRegDetails_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprStateWisePTRegDetails_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprStateWisePTRegDetails_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(149, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(718, 24)
        Me.Panel1.TabIndex = 64
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label1.Location = New System.Drawing.Point(0, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(717, 15)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Profeesional Tax Registration Details"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(148, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(719, 338)
        Me.Label2.TabIndex = 65
        '
        'frmDeductorPTRegForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCancelPTDetails)
        Me.Controls.Add(Me.sprStateWisePTRegDetails)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.lbldeductorname)
        Me.Controls.Add(Me.btnSavePTDetails)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeductorPTRegForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PT Reg. Details."
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.sprStateWisePTRegDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprStateWisePTRegDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbldeductorname As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents mskPTREGDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents txtEnrollmentNo As System.Windows.Forms.TextBox
    Friend WithEvents txtBSTRCNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPTRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents btnCancelPTDetails As System.Windows.Forms.Button
    Friend WithEvents btnSavePTDetails As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents sprPurchaserTransactionDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprStateWisePTRegDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprStateWisePTRegDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
