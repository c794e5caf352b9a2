Partial Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOrganisationSettings As System.Windows.Forms.Button
    Friend WithEvents btnDeductorSalaryStructure As System.Windows.Forms.Button
    Friend WithEvents btnTDSAuthorityDetails As System.Windows.Forms.Button
    Friend WithEvents btnDeductorPFESICDetails As System.Windows.Forms.Button
    Friend WithEvents btnDeductorPTRegDetails As System.Windows.Forms.Button
    Friend WithEvents btnDeductorPayStructure As System.Windows.Forms.Button
    Friend WithEvents btnAttPayDetails As System.Windows.Forms.Button
    Friend WithEvents btnSalaryTDS As System.Windows.Forms.Button
    Friend WithEvents cboSearchOfficeType As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboSEarchGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents sprSubBranchDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents lstState As System.Windows.Forms.ListBox
    Friend WithEvents AIToolTIP As System.Windows.Forms.ToolTip
    Friend WithEvents cnxtMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintSheet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timBlinkAddUpdateButton As System.Windows.Forms.Timer
    Friend WithEvents picDeductee As System.Windows.Forms.PictureBox
    Friend WithEvents picEmployee As System.Windows.Forms.PictureBox
    Friend WithEvents picOrganisation As System.Windows.Forms.PictureBox
    Friend WithEvents lblOrgHeading As System.Windows.Forms.Label
    Friend WithEvents txtFactoryNature As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
