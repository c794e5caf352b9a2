Partial Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboSearchBranch As System.Windows.Forms.ComboBox
    Friend WithEvents lblLastEmployeeAdded As System.Windows.Forms.Label
    Friend WithEvents lblWorkStatus As System.Windows.Forms.Label
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cboCompanyList As System.Windows.Forms.ComboBox
    Friend WithEvents cboFlterCondition As System.Windows.Forms.ComboBox
    Friend WithEvents cboFliterOn As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboSearchBy As System.Windows.Forms.ComboBox
    Friend WithEvents picDeleteEmployeePhoto As System.Windows.Forms.PictureBox
    Friend WithEvents picEmployeePhoto As System.Windows.Forms.PictureBox
    Friend WithEvents cboNamePrefix As System.Windows.Forms.ComboBox
    Friend WithEvents txtEmpFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblELastName As System.Windows.Forms.Label
    Friend WithEvents lblEmiddleName As System.Windows.Forms.Label
    Friend WithEvents txtEmpLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpMiddleName As System.Windows.Forms.TextBox
    Friend WithEvents lblEFirstName As System.Windows.Forms.Label
    Friend WithEvents lblAge As System.Windows.Forms.Label
    Friend WithEvents mskEmpDOB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblESex As System.Windows.Forms.Label
    Friend WithEvents lblEDOB As System.Windows.Forms.Label
    Friend WithEvents lblFatherName As System.Windows.Forms.Label
    Friend WithEvents txtEmpFatherName As System.Windows.Forms.TextBox
    Friend WithEvents lblEResStatus As System.Windows.Forms.Label
    Friend WithEvents txtRetirementAge As System.Windows.Forms.TextBox
    Friend WithEvents lblRetirementAge As System.Windows.Forms.Label
    Friend WithEvents lblWorkingAt As System.Windows.Forms.Label
    Friend WithEvents lblEBranch As System.Windows.Forms.Label
    Friend WithEvents txtEmpLeavingDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtempJoinDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblEClass As System.Windows.Forms.Label
    Friend WithEvents lblEDept As System.Windows.Forms.Label
    Friend WithEvents lblEleavingdate As System.Windows.Forms.Label
    Friend WithEvents lblEjoinDate As System.Windows.Forms.Label
    Friend WithEvents lblEdesignation As System.Windows.Forms.Label
    Friend WithEvents cboEmpSex As System.Windows.Forms.ComboBox
    Friend WithEvents cboEmpResStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents cboWorkingAt As System.Windows.Forms.ComboBox
End Class
