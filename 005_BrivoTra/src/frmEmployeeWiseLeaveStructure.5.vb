Partial Public Class frmEmployeeWiseLeaveStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds to [EmployeeWiseLeaveStructure] the columns this screen reads beyond the table's first
    ''' layout (Remark and SetMnthlyLeaveMinMax), for a database the patcher has not brought up to
    ''' date, and the key (organisation, employee, leave, year) that the template import's update
    ''' needs. A column or key that already exists makes its ALTER fail, which is ignored.
    ''' </summary>
    Private Sub UpdateTable()
        On Error Resume Next
        CheckDatabaseConnection()
        Dim cmdAlter As New SqlClient.SqlCommand("Alter Table [EmployeeWiseLeaveStructure] Add [Remark] [nvarchar] (Max) Null", cnTpForms)
        cmdAlter.ExecuteNonQuery()
        cmdAlter = New SqlClient.SqlCommand("Alter Table [EmployeeWiseLeaveStructure] Add [SetMnthlyLeaveMinMax] [bit] Null", cnTpForms)
        cmdAlter.ExecuteNonQuery()
        For Each strAlter As String In {"Alter Column [DeductorAssesseeNo] [bigint] Not Null", "Alter Column [EmployeeID] [bigint] Not Null",
                                        "Alter Column [PaidLeaveID] [bigint] Not Null", "Alter Column [StructureEffectiveFY] [nvarchar] (10) Not Null",
                                        "Add Constraint [PK_EmployeeWiseLeaveStructure] Primary Key Clustered (DeductorAssesseeNo,EmployeeID,PaidLeaveID,StructureEffectiveFY)"}
            cmdAlter = New SqlClient.SqlCommand("Alter Table [EmployeeWiseLeaveStructure] " & strAlter, cnTpForms)
            cmdAlter.ExecuteNonQuery()
        Next
    End Sub

End Class
