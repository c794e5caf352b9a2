<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChqPrintingForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChqPrintingForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.chkAccountPayee = New System.Windows.Forms.CheckBox()
        Me.txtBackTextLeftMargin = New System.Windows.Forms.TextBox()
        Me.txtBackTextTopMargin = New System.Windows.Forms.TextBox()
        Me.txtBacksideText = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.mskDateleftMargin = New System.Windows.Forms.TextBox()
        Me.mskDateTopMargin = New System.Windows.Forms.TextBox()
        Me.mskdate = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtAmtInWordsleftMargin = New System.Windows.Forms.TextBox()
        Me.txtAmtinWordsTopMargin = New System.Windows.Forms.TextBox()
        Me.txtFigInAmtLeftmargin = New System.Windows.Forms.TextBox()
        Me.txtFigInAmtTopMargin = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAmtInWords = New System.Windows.Forms.TextBox()
        Me.txtAmountInFig = New System.Windows.Forms.TextBox()
        Me.txtClientLeftMargin = New System.Windows.Forms.TextBox()
        Me.txtClientTopMargin = New System.Windows.Forms.TextBox()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboCheque = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdCancel)
        Me.GroupBox1.Controls.Add(Me.cmdPrint)
        Me.GroupBox1.Controls.Add(Me.chkAccountPayee)
        Me.GroupBox1.Controls.Add(Me.txtBackTextLeftMargin)
        Me.GroupBox1.Controls.Add(Me.txtBackTextTopMargin)
        Me.GroupBox1.Controls.Add(Me.txtBacksideText)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.mskDateleftMargin)
        Me.GroupBox1.Controls.Add(Me.mskDateTopMargin)
        Me.GroupBox1.Controls.Add(Me.mskdate)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtAmtInWordsleftMargin)
        Me.GroupBox1.Controls.Add(Me.txtAmtinWordsTopMargin)
        Me.GroupBox1.Controls.Add(Me.txtFigInAmtLeftmargin)
        Me.GroupBox1.Controls.Add(Me.txtFigInAmtTopMargin)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtAmtInWords)
        Me.GroupBox1.Controls.Add(Me.txtAmountInFig)
        Me.GroupBox1.Controls.Add(Me.txtClientLeftMargin)
        Me.GroupBox1.Controls.Add(Me.txtClientTopMargin)
        Me.GroupBox1.Controls.Add(Me.txtClientName)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(219, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(579, 398)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdCancel.Location = New System.Drawing.Point(292, 338)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.TabIndex = 33
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdPrint.Location = New System.Drawing.Point(211, 338)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(75, 25)
        Me.cmdPrint.TabIndex = 32
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'chkAccountPayee
        '
        Me.chkAccountPayee.AutoSize = True
        Me.chkAccountPayee.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkAccountPayee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAccountPayee.ForeColor = System.Drawing.Color.Black
        Me.chkAccountPayee.Location = New System.Drawing.Point(16, 264)
        Me.chkAccountPayee.Name = "chkAccountPayee"
        Me.chkAccountPayee.Size = New System.Drawing.Size(110, 17)
        Me.chkAccountPayee.TabIndex = 30
        Me.chkAccountPayee.Text = "Account Payee"
        Me.chkAccountPayee.UseVisualStyleBackColor = True
        '
        'txtBackTextLeftMargin
        '
        Me.txtBackTextLeftMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBackTextLeftMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackTextLeftMargin.Location = New System.Drawing.Point(521, 160)
        Me.txtBackTextLeftMargin.Name = "txtBackTextLeftMargin"
        Me.txtBackTextLeftMargin.Size = New System.Drawing.Size(41, 20)
        Me.txtBackTextLeftMargin.TabIndex = 29
        '
        'txtBackTextTopMargin
        '
        Me.txtBackTextTopMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBackTextTopMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackTextTopMargin.Location = New System.Drawing.Point(474, 160)
        Me.txtBackTextTopMargin.Name = "txtBackTextTopMargin"
        Me.txtBackTextTopMargin.Size = New System.Drawing.Size(41, 20)
        Me.txtBackTextTopMargin.TabIndex = 28
        '
        'txtBacksideText
        '
        Me.txtBacksideText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBacksideText.Location = New System.Drawing.Point(15, 160)
        Me.txtBacksideText.Multiline = True
        Me.txtBacksideText.Name = "txtBacksideText"
        Me.txtBacksideText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBacksideText.Size = New System.Drawing.Size(453, 98)
        Me.txtBacksideText.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(12, 144)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(188, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Enter Backside Text of Cheque "
        '
        'mskDateleftMargin
        '
        Me.mskDateleftMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateleftMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateleftMargin.Location = New System.Drawing.Point(521, 109)
        Me.mskDateleftMargin.Name = "mskDateleftMargin"
        Me.mskDateleftMargin.Size = New System.Drawing.Size(41, 20)
        Me.mskDateleftMargin.TabIndex = 23
        '
        'mskDateTopMargin
        '
        Me.mskDateTopMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateTopMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateTopMargin.Location = New System.Drawing.Point(474, 109)
        Me.mskDateTopMargin.Name = "mskDateTopMargin"
        Me.mskDateTopMargin.Size = New System.Drawing.Size(41, 20)
        Me.mskDateTopMargin.TabIndex = 22
        '
        'mskdate
        '
        Me.mskdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskdate.Location = New System.Drawing.Point(117, 109)
        Me.mskdate.Mask = "00/00/0000"
        Me.mskdate.Name = "mskdate"
        Me.mskdate.Size = New System.Drawing.Size(82, 20)
        Me.mskdate.TabIndex = 19
        Me.mskdate.ValidatingType = GetType(Date)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(12, 111)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Date"
        '
        'txtAmtInWordsleftMargin
        '
        Me.txtAmtInWordsleftMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtInWordsleftMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtInWordsleftMargin.Location = New System.Drawing.Point(521, 83)
        Me.txtAmtInWordsleftMargin.Name = "txtAmtInWordsleftMargin"
        Me.txtAmtInWordsleftMargin.Size = New System.Drawing.Size(41, 20)
        Me.txtAmtInWordsleftMargin.TabIndex = 17
        '
        'txtAmtinWordsTopMargin
        '
        Me.txtAmtinWordsTopMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtinWordsTopMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtinWordsTopMargin.Location = New System.Drawing.Point(474, 83)
        Me.txtAmtinWordsTopMargin.Name = "txtAmtinWordsTopMargin"
        Me.txtAmtinWordsTopMargin.Size = New System.Drawing.Size(41, 20)
        Me.txtAmtinWordsTopMargin.TabIndex = 16
        '
        'txtFigInAmtLeftmargin
        '
        Me.txtFigInAmtLeftmargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFigInAmtLeftmargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFigInAmtLeftmargin.Location = New System.Drawing.Point(521, 57)
        Me.txtFigInAmtLeftmargin.Name = "txtFigInAmtLeftmargin"
        Me.txtFigInAmtLeftmargin.Size = New System.Drawing.Size(41, 20)
        Me.txtFigInAmtLeftmargin.TabIndex = 13
        '
        'txtFigInAmtTopMargin
        '
        Me.txtFigInAmtTopMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFigInAmtTopMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFigInAmtTopMargin.Location = New System.Drawing.Point(474, 57)
        Me.txtFigInAmtTopMargin.Name = "txtFigInAmtTopMargin"
        Me.txtFigInAmtTopMargin.Size = New System.Drawing.Size(41, 20)
        Me.txtFigInAmtTopMargin.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(12, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Amount in Words"
        '
        'txtAmtInWords
        '
        Me.txtAmtInWords.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtInWords.Location = New System.Drawing.Point(117, 83)
        Me.txtAmtInWords.Name = "txtAmtInWords"
        Me.txtAmtInWords.Size = New System.Drawing.Size(351, 20)
        Me.txtAmtInWords.TabIndex = 8
        '
        'txtAmountInFig
        '
        Me.txtAmountInFig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountInFig.Location = New System.Drawing.Point(117, 57)
        Me.txtAmountInFig.Name = "txtAmountInFig"
        Me.txtAmountInFig.Size = New System.Drawing.Size(170, 20)
        Me.txtAmountInFig.TabIndex = 7
        '
        'txtClientLeftMargin
        '
        Me.txtClientLeftMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtClientLeftMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientLeftMargin.Location = New System.Drawing.Point(521, 29)
        Me.txtClientLeftMargin.Name = "txtClientLeftMargin"
        Me.txtClientLeftMargin.Size = New System.Drawing.Size(41, 20)
        Me.txtClientLeftMargin.TabIndex = 6
        '
        'txtClientTopMargin
        '
        Me.txtClientTopMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtClientTopMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientTopMargin.Location = New System.Drawing.Point(474, 29)
        Me.txtClientTopMargin.Name = "txtClientTopMargin"
        Me.txtClientTopMargin.Size = New System.Drawing.Size(41, 20)
        Me.txtClientTopMargin.TabIndex = 5
        '
        'txtClientName
        '
        Me.txtClientName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtClientName.Location = New System.Drawing.Point(117, 31)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.Size = New System.Drawing.Size(351, 20)
        Me.txtClientName.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(471, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Top"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(518, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Left"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Amount in Fig."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Client Name"
        '
        'cboCheque
        '
        Me.cboCheque.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCheque.FormattingEnabled = True
        Me.cboCheque.Location = New System.Drawing.Point(524, 43)
        Me.cboCheque.Name = "cboCheque"
        Me.cboCheque.Size = New System.Drawing.Size(274, 21)
        Me.cboCheque.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(221, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(299, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Select Bank for which you want to print the cheque" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 24)
        Me.Panel1.TabIndex = 35
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label7.Location = New System.Drawing.Point(459, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(133, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Cheque Printing Utility"
        '
        'frmChqPrintingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboCheque)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmChqPrintingForm"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtClientLeftMargin As System.Windows.Forms.TextBox
    Friend WithEvents txtClientTopMargin As System.Windows.Forms.TextBox
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAmountInFig As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents mskDateleftMargin As System.Windows.Forms.TextBox
    Friend WithEvents mskDateTopMargin As System.Windows.Forms.TextBox
    Friend WithEvents mskdate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAmtInWordsleftMargin As System.Windows.Forms.TextBox
    Friend WithEvents txtAmtinWordsTopMargin As System.Windows.Forms.TextBox
    Friend WithEvents txtFigInAmtLeftmargin As System.Windows.Forms.TextBox
    Friend WithEvents txtFigInAmtTopMargin As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAmtInWords As System.Windows.Forms.TextBox
    Friend WithEvents chkAccountPayee As System.Windows.Forms.CheckBox
    Friend WithEvents txtBackTextLeftMargin As System.Windows.Forms.TextBox
    Friend WithEvents txtBackTextTopMargin As System.Windows.Forms.TextBox
    Friend WithEvents txtBacksideText As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cboCheque As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
