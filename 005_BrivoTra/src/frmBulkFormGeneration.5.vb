Partial Public Class frmBulkFormGeneration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row filter (employee PAN and name) of the certificate being built, shared by the bulk
    ''' generation routines.
    ''' </summary>
    Dim strFilter As String

End Class
