Partial Public Class frmEnterPrizePermissionSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the controls first, then makes this screen a child of the main window. The assigned
    ''' form must have IsMdiContainer set, or the MdiParent setter throws ArgumentException. As an
    ''' MDI child this form must be opened with Show, because ShowDialog throws
    ''' InvalidOperationException.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmTaxProMainForm
    End Sub


End Class
