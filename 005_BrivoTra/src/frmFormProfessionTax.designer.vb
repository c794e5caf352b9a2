Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread

Partial Class frmFormProfessionTax
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butSave1 As System.Windows.Forms.Button
    Friend WithEvents labReadOnly As System.Windows.Forms.Label
    Friend WithEvents butDelete1 As System.Windows.Forms.Button
    Friend WithEvents butPrint1 As System.Windows.Forms.Button
    Friend WithEvents butPreview1 As System.Windows.Forms.Button
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtInterestAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtBSTRCNO As System.Windows.Forms.TextBox
    Friend WithEvents txtTaxAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtProfessionTaxRegCertfctNo As System.Windows.Forms.TextBox
    Friend WithEvents txtNetAmountPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtLessExcessPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtProfessionPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents sprEmployeeMonthly_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprEmployeeMonthly As FarPoint.Win.Spread.FpSpread
    Friend WithEvents txtCertificateNo As System.Windows.Forms.TextBox
    Friend WithEvents tpdtPeriodFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tpdtPeriodTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tpdtDatedfrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tpdtDatedto As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tpdtDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
End Class
