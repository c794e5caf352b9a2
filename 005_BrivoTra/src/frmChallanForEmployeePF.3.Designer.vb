Partial Class frmChallanForEmployeePF
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtEmployerContShare1 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtEmpoyerContShare4 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployeeContShare3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPart1Total6 As System.Windows.Forms.TextBox
    Friend WithEvents txtMiscPay6 As System.Windows.Forms.TextBox
    Friend WithEvents txtPenalDamages6 As System.Windows.Forms.TextBox
    Friend WithEvents txtINSP3 As System.Windows.Forms.TextBox
    Friend WithEvents txtADM3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPart1Total5 As System.Windows.Forms.TextBox
    Friend WithEvents txtMiscPay5 As System.Windows.Forms.TextBox
    Friend WithEvents txtPenalDamages5 As System.Windows.Forms.TextBox
    Friend WithEvents txtINSP2 As System.Windows.Forms.TextBox
    Friend WithEvents txtADM2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPart1Total4 As System.Windows.Forms.TextBox
    Friend WithEvents txtMiscPay4 As System.Windows.Forms.TextBox
    Friend WithEvents txtpenalDamages4 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerContShare3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPart1Total3 As System.Windows.Forms.TextBox
    Friend WithEvents txtMiscPay3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPenalDamages3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployeeContShare2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerContShare2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPart1Total2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMiscPay2 As System.Windows.Forms.TextBox
    Friend WithEvents txtpart1Total1 As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtPart1DepositerName As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtPart1Addr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPart1Addr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPart1Establishmentname As System.Windows.Forms.TextBox
End Class
