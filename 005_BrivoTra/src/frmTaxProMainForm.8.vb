Partial Public Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text of the last spreadsheet search: SearchInSpreadSheet looks for it again on N, and a
    ''' form clears it to make the next search ask for a new text.
    ''' </summary>
    Public strSearchString As String = ""

End Class
