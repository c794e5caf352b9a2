Partial Class frmForm1ESIC
    Inherits System.Windows.Forms.Form

End Class
