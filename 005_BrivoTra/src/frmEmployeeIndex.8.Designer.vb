Partial Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents cboDesignation As System.Windows.Forms.ComboBox
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
    Friend WithEvents txtEAttPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblEmpPassword As System.Windows.Forms.Label
    Friend WithEvents lblEAddr3 As System.Windows.Forms.Label
    Friend WithEvents lblEAddr2 As System.Windows.Forms.Label
    Friend WithEvents txtEmpEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtEmppassword As System.Windows.Forms.TextBox
    Friend WithEvents lblEpassword As System.Windows.Forms.Label
    Friend WithEvents lblEEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmpCellNo As System.Windows.Forms.TextBox
    Friend WithEvents lblECell As System.Windows.Forms.Label
    Friend WithEvents txtEmpPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpSTDCode As System.Windows.Forms.TextBox
    Friend WithEvents lblEPhone As System.Windows.Forms.Label
    Friend WithEvents txtEmpPIN As System.Windows.Forms.TextBox
    Friend WithEvents lblEPIN As System.Windows.Forms.Label
    Friend WithEvents lblEState As System.Windows.Forms.Label
    Friend WithEvents txtEmpDistrict As System.Windows.Forms.TextBox
    Friend WithEvents lblEDistrict As System.Windows.Forms.Label
    Friend WithEvents txtEmpCity As System.Windows.Forms.TextBox
    Friend WithEvents lblECity As System.Windows.Forms.Label
    Friend WithEvents txtEmpAddr3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents lblEAddr1 As System.Windows.Forms.Label
    Friend WithEvents lblEmployementType As System.Windows.Forms.Label
    Friend WithEvents lnkDeductions As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPayScaleRange As System.Windows.Forms.Label
    Friend WithEvents cboPayscaleRange As System.Windows.Forms.ComboBox
    Friend WithEvents lblPayscale As System.Windows.Forms.Label
    Friend WithEvents mskPFApplicabledate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblPfApplicableDate As System.Windows.Forms.Label
    Friend WithEvents txtNameOnCheck As System.Windows.Forms.TextBox
    Friend WithEvents lblNameOncard As System.Windows.Forms.Label
End Class
