Partial Class frmPFEReturnNew
    Inherits System.Windows.Forms.Form

End Class
