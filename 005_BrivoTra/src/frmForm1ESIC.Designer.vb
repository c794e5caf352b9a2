<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm1ESIC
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

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents cmdbulkPrint As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtValidity As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtIDCardDispesary As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents sprNomineeDetails As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprNomineeDetails_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents mskDated As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkMale As System.Windows.Forms.CheckBox
    Friend WithEvents chkFemale As System.Windows.Forms.CheckBox
    Friend WithEvents chkWidower As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnmarried As System.Windows.Forms.CheckBox
    Friend WithEvents chkMarried As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtInsuranceNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPermanentAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPermanentAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPresentAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPresentAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtPermanentPin As System.Windows.Forms.TextBox
    Friend WithEvents txtDispensary As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtBrOffice As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerCode As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtEmployerAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents txtPrevEmployerCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPrevInsNo As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPrevEmployerAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrevEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprFamilyParticulars_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtIDCardBrOffice As System.Windows.Forms.TextBox
    Friend WithEvents txtIDCardInsNo As System.Windows.Forms.TextBox
    Friend WithEvents txtIDCardName As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskIDCardApptDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtIDCardEmployersCode As System.Windows.Forms.TextBox
    Friend WithEvents mskApptDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskDOB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtFatherName As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents sprFamilyParticulars As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtPermanentEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPermanentPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtPresentEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPresentPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtPresentPin As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtPrevPin As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtIDCardEmployerAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtIDCardEmployerAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboempName As System.Windows.Forms.ComboBox

End Class
