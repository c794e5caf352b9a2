Partial Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboSearchBy As System.Windows.Forms.ComboBox
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents grpDeductorInfo As System.Windows.Forms.GroupBox
    Friend WithEvents sprBranchInfo As FarPoint.Win.Spread.FpSpread
    Friend WithEvents lblOrgCode As System.Windows.Forms.Label
    Friend WithEvents txtOrganisationCode As System.Windows.Forms.TextBox
    Friend WithEvents lblDeductorType As System.Windows.Forms.Label
    Friend WithEvents lblOfficeType As System.Windows.Forms.Label
    Friend WithEvents lblCorporateOffice As System.Windows.Forms.Label
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents lblMiddleName As System.Windows.Forms.Label
    Friend WithEvents lblPhNo As System.Windows.Forms.Label
    Friend WithEvents lblAddr4 As System.Windows.Forms.Label
    Friend WithEvents lblAddr3 As System.Windows.Forms.Label
    Friend WithEvents lblAddr2 As System.Windows.Forms.Label
    Friend WithEvents cmdDeductorCancel As System.Windows.Forms.Button
    Friend WithEvents cmdAddUpdateDeductor1 As System.Windows.Forms.Button
    Friend WithEvents mskDOB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents sprBank As FarPoint.Win.Spread.FpSpread
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents txtTAN As System.Windows.Forms.TextBox
    Friend WithEvents lblDTAN As System.Windows.Forms.Label
    Friend WithEvents lblTDSCircle As System.Windows.Forms.Label
    Friend WithEvents lblSex As System.Windows.Forms.Label
    Friend WithEvents lblFormationDate As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents lblDesignation As System.Windows.Forms.Label
    Friend WithEvents txtCellNo As System.Windows.Forms.TextBox
    Friend WithEvents lblcellNo As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtSTDCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPIN As System.Windows.Forms.TextBox
    Friend WithEvents lblPIN As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
End Class
