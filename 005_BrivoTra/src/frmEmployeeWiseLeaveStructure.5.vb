Partial Public Class frmEmployeeWiseLeaveStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds to [EmployeeWiseLeaveStructure] the columns this screen reads beyond the table's first
    ''' layout (Remark and SetMnthlyLeaveMinMax), for a database the patcher has not brought up to
    ''' date. A column that already exists makes its ALTER fail, which is ignored.
    ''' </summary>
    Private Sub UpdateTable()
        On Error Resume Next
        CheckDatabaseConnection()
        Dim cmdAlter As New SqlClient.SqlCommand("Alter Table [EmployeeWiseLeaveStructure] Add [Remark] [nvarchar] (Max) Null", cnTpForms)
        cmdAlter.ExecuteNonQuery()
        cmdAlter = New SqlClient.SqlCommand("Alter Table [EmployeeWiseLeaveStructure] Add [SetMnthlyLeaveMinMax] [bit] Null", cnTpForms)
        cmdAlter.ExecuteNonQuery()
    End Sub

End Class
