Partial Class frmDeducteeIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLastEmployeeAdded As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblWorkStatus As System.Windows.Forms.Label
    Friend WithEvents cboCompanyList As System.Windows.Forms.ComboBox
    Friend WithEvents cboSearchBy As System.Windows.Forms.ComboBox
    Friend WithEvents cboAssignWorkStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboFliterOn As System.Windows.Forms.ComboBox
    Friend WithEvents cboFlterCondition As System.Windows.Forms.ComboBox
    Friend WithEvents picOrganisation As System.Windows.Forms.PictureBox
    Friend WithEvents picEmployee As System.Windows.Forms.PictureBox
    Friend WithEvents lnlDeducteePan As System.Windows.Forms.Label
    Friend WithEvents lblDedName As System.Windows.Forms.Label
    Friend WithEvents txtDeducteeId As System.Windows.Forms.TextBox
    Friend WithEvents txtDeducteePAN As System.Windows.Forms.TextBox
    Friend WithEvents txtDeducteeName As System.Windows.Forms.TextBox
    Friend WithEvents lblDedStatus As System.Windows.Forms.Label
    Friend WithEvents lblDeducteeResStatus As System.Windows.Forms.Label
    Friend WithEvents lblDedAddr1 As System.Windows.Forms.Label
    Friend WithEvents txtDeducteeAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDeducteeAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDeducteeAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDeducteeCity As System.Windows.Forms.TextBox
    Friend WithEvents lblDedCity As System.Windows.Forms.Label
    Friend WithEvents lblDedDistrict As System.Windows.Forms.Label
    Friend WithEvents txtDeducteeDistrict As System.Windows.Forms.TextBox
    Friend WithEvents lblDedState As System.Windows.Forms.Label
    Friend WithEvents lblDedPin As System.Windows.Forms.Label
    Friend WithEvents lblDedEmail As System.Windows.Forms.Label
    Friend WithEvents txtDeducteeEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblDedTDSCircle As System.Windows.Forms.Label
    Friend WithEvents lblDedPhone As System.Windows.Forms.Label
    Friend WithEvents txtDeducteeStd As System.Windows.Forms.TextBox
    Friend WithEvents txtDeducteePhone As System.Windows.Forms.TextBox
    Friend WithEvents lblDedCellNo As System.Windows.Forms.Label
    Friend WithEvents txtDeducteeCellNo As System.Windows.Forms.TextBox
    Friend WithEvents lblDedRemark As System.Windows.Forms.Label
    Friend WithEvents txtDeducteeRemark As System.Windows.Forms.TextBox
End Class
