Partial Public Class frmForm16New
    Inherits System.Windows.Forms.Form
End Class
