' Makes sure the ComputeLayoff table exists in the connected SQL Server database by looking for
' its name in sys.Tables, and creates the table only when no row comes back; any error is shown in
' a message box and not raised to the caller.
Imports System.Data.SqlClient

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    Private Sub CheckComputeLayOffTable()
        On Error GoTo ErrPart

        Dim StrTableName As String = "ComputeLayoff"
        TPFormMain.StrSql = "Select * from sys.Tables where name ='" & StrTableName & "'"
        TPFormMain.CheckDatabaseConnection()

        Dim cmd As SqlCommand
        cmd = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
        Dim dr As SqlDataReader
        dr = cmd.ExecuteReader

        ' Any row means the table already exists; the reader is closed first so the shared
        ' connection is free for later commands.
        If dr.HasRows = True Then
            dr.Close()
            Exit Sub
        End If

        dr.Close()
        TPFormMain.StrSql = "CREATE TABLE [dbo].[" & StrTableName & "]([DeductorID] [bigint] NULL,[FY] [nvarchar](50) NULL,[AllowanceName] [nvarchar](max) NULL) ON [PRIMARY]"
        TPFormMain.CheckDatabaseConnection()

        Dim cmdCreate As New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
        cmdCreate.ExecuteNonQuery()


ExitPart:
        ' This second close covers a failure that jumps here while the reader is still open.
        If dr IsNot Nothing Then dr.Close()
        Exit Sub

ErrPart:
        MsgBox("Error at frmDeductorWiseEmployeepaymentStructure: CheckComputeLayOffTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart

    End Sub


End Class
