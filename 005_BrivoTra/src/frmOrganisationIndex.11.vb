Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' What restarts the numbering of generated employee codes (intResetCondition; -1 never).
    ''' </summary>
    Public Enum ResetCriteria
        Branch
        Department
        Designation
        Level
        EmployeeType
    End Enum

    ''' <summary>
    ''' Financial years offered in the year lists: 2007-2008 up to the year after the current one.
    ''' </summary>
    Public Shared Function FinancialYearList() As String()
        Dim lstYears As New List(Of String)
        Dim intLastYear As Integer = Val(Strings.Left(GetCurrentFY(), 4)) + 1
        For intYear As Integer = 2007 To intLastYear
            lstYears.Add(intYear.ToString & "-" & (intYear + 1).ToString)
        Next
        Return lstYears.ToArray()
    End Function

    ''' <summary>
    ''' Index of the current financial year in FinancialYearRange.
    ''' </summary>
    Private Function GetFYFromdate() As Integer
        Return Array.IndexOf(FinancialYearRange, GetCurrentFY())
    End Function

    ''' <summary>
    ''' Creates [AttendanceMachineLogs], the punch log the attendance download reads and flags,
    ''' when the database does not have it yet. An existing table makes the CREATE fail, which is
    ''' ignored.
    ''' </summary>
    Private Sub UpdateTableInfo()
        On Error Resume Next
        CheckDatabaseConnection()
        StrSql = "CREATE TABLE [dbo].[AttendanceMachineLogs](" & _
                 "[ID] [bigint] IDENTITY(1,1) NOT NULL PRIMARY KEY," & _
                 "[EmployeeCode] [nvarchar](50) NULL," & _
                 "[AttendanceDate] [nvarchar](10) NULL," & _
                 "[AttendanceTime] [datetime] NULL," & _
                 "[ImportFlag] [bit] NULL)"
        Dim cmdLogs As New SqlClient.SqlCommand(StrSql, cnTpForms)
        cmdLogs.ExecuteNonQuery()
        StrSql = ""
    End Sub

End Class
