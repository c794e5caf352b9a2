Partial Class frmEmployeeIndex

    Friend WithEvents grpEmployeeRows As System.Windows.Forms.GroupBox
    Friend WithEvents sprEmployeeRows As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprEmployeeRows_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprLoanInstallments As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprLoanInstallments_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnSaveEmployeeRows As System.Windows.Forms.Button
    Friend WithEvents btnCancelEmployeeRows As System.Windows.Forms.Button

    ''' <summary>
    ''' The panel of the Loan, Advance, LIC and Overtime buttons: a sheet of the employee's rows (the loan's
    ''' instalments in a second sheet), with OK and Cancel as on the bank details.
    ''' </summary>
    Private Sub InitializeComponentPart7()
        Me.grpEmployeeRows = New System.Windows.Forms.GroupBox()
        Me.sprEmployeeRows = New FarPoint.Win.Spread.FpSpread()
        Me.sprEmployeeRows_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprLoanInstallments = New FarPoint.Win.Spread.FpSpread()
        Me.sprLoanInstallments_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnSaveEmployeeRows = New System.Windows.Forms.Button()
        Me.btnCancelEmployeeRows = New System.Windows.Forms.Button()
        Me.sprEmployeeRows.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEmployeeRows_Sheet1})
        Me.sprEmployeeRows.Location = New System.Drawing.Point(4, 20)
        Me.sprEmployeeRows.Name = "sprEmployeeRows"
        Me.sprEmployeeRows.Size = New System.Drawing.Size(785, 130)
        Me.sprLoanInstallments.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLoanInstallments_Sheet1})
        Me.sprLoanInstallments.Location = New System.Drawing.Point(4, 155)
        Me.sprLoanInstallments.Name = "sprLoanInstallments"
        Me.sprLoanInstallments.Size = New System.Drawing.Size(785, 130)
        Me.btnSaveEmployeeRows.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveEmployeeRows.Location = New System.Drawing.Point(544, 292)
        Me.btnSaveEmployeeRows.Name = "btnSaveEmployeeRows"
        Me.btnSaveEmployeeRows.Size = New System.Drawing.Size(105, 31)
        Me.btnSaveEmployeeRows.Text = "&OK"
        Me.btnCancelEmployeeRows.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelEmployeeRows.Location = New System.Drawing.Point(667, 292)
        Me.btnCancelEmployeeRows.Name = "btnCancelEmployeeRows"
        Me.btnCancelEmployeeRows.Size = New System.Drawing.Size(105, 31)
        Me.btnCancelEmployeeRows.Text = "&Cancel"
        Me.grpEmployeeRows.Controls.AddRange(New System.Windows.Forms.Control() {Me.sprEmployeeRows, Me.sprLoanInstallments, Me.btnSaveEmployeeRows, Me.btnCancelEmployeeRows})
        Me.grpEmployeeRows.ForeColor = System.Drawing.Color.BlueViolet
        Me.grpEmployeeRows.Location = New System.Drawing.Point(431, 430)
        Me.grpEmployeeRows.Name = "grpEmployeeRows"
        Me.grpEmployeeRows.Size = New System.Drawing.Size(795, 330)
        Me.grpEmployeeRows.Visible = False
        Me.Controls.Add(Me.grpEmployeeRows)
    End Sub

End Class
