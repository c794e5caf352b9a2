Imports TaxPro
Imports System.Data.SqlClient
Imports System.Math
Imports TaxPro.frmOrganisationIndex

Partial Public Class frmOrganisationIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the three default Maharashtra PT slabs for the current deductor, but only when no slab
    ''' dated 01/04/2015 exists for it. If any such row is present, none are added, so a partial set
    ''' is left as it is. Karnataka's two slabs and Andhra Pradesh's three are added when the deductor
    ''' has none of that state.
    ''' </summary>
    Private Sub AddPTSlab()
        On Error Resume Next
        Dim cmd As New SqlClient.SqlCommand
        Dim tmpDataReader As SqlClient.SqlDataReader
        Dim MyFlag As Boolean

        'Following Slabs of PT will be checked. 
        'Apr. 2015
        StrSql = "Select * From [PT Slabs Details] Where DeductorAssesseeNo =" & intDeductorAssesseeNo.ToString & " And Convert(smalldatetime,PTWEF,103)=Convert(smalldatetime,'01/04/2015',103)"
        MyFlag = False
        CheckDatabaseConnection()
        cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
        tmpDataReader = cmd.ExecuteReader
        If tmpDataReader.HasRows Then
            MyFlag = True
        End If
        ' Close the reader before running other commands, because the connection can have only one
        ' open reader.
        tmpDataReader.Close()
        cmd = Nothing

        If MyFlag = False Then

            ' The rows are numbered 1 to 3 to match SlabCount 3. 'Above' marks the top slab as
            ' open-ended. For example, 9000 falls in row 2, so PT is 175.
            StrSql = "INSERT [dbo].[PT Slabs Details] ([DeductorAssesseeNo], [FinancialYear], [FromRs], [ToRs], [PtPayable], [intRowNO], [State], [PTWEF], [SlabCount], [SlabPeriod]) VALUES (" & intDeductorAssesseeNo.ToString & ", NULL, N'0', N'7500', N'Nil', 1, N'MAHARASHTRA', CAST(0xA46D0000 AS SmallDateTime), 3, 0)"
            cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            StrSql = "INSERT [dbo].[PT Slabs Details] ([DeductorAssesseeNo], [FinancialYear], [FromRs], [ToRs], [PtPayable], [intRowNO], [State], [PTWEF], [SlabCount], [SlabPeriod]) VALUES (" & intDeductorAssesseeNo.ToString & ", NULL, N'7501', N'10000', N'175', 2, N'MAHARASHTRA', CAST(0xA46D0000 AS SmallDateTime), 3, 0)"
            cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            StrSql = "INSERT [dbo].[PT Slabs Details] ([DeductorAssesseeNo], [FinancialYear], [FromRs], [ToRs], [PtPayable], [intRowNO], [State], [PTWEF], [SlabCount], [SlabPeriod]) VALUES (" & intDeductorAssesseeNo.ToString & ", NULL, N'10001', N'Above', N'200', 3, N'MAHARASHTRA', CAST(0xA46D0000 AS SmallDateTime), 3, 0)"
            cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If

        'Karnataka, in force from Apr. 2023: below Rs.25000 a month nil, Rs.25000 and above Rs.200.
        StrSql = "If Not Exists (Select * From [PT Slabs Details] Where DeductorAssesseeNo=@No And Upper(State)='KARNATAKA') INSERT [dbo].[PT Slabs Details] ([DeductorAssesseeNo], [FinancialYear], [FromRs], [ToRs], [PtPayable], [intRowNO], [State], [PTWEF], [SlabCount], [SlabPeriod]) VALUES (@No, N'2023', N'0', N'24999', 0, 1, N'KARNATAKA', CAST(0xAFD70000 AS SmallDateTime), 2, 0), (@No, N'2023', N'25000', N'Above', 200, 2, N'KARNATAKA', CAST(0xAFD70000 AS SmallDateTime), 2, 0)"
        'Andhra Pradesh, in force from Apr. 2013: up to Rs.15000 a month nil, Rs.15001 to Rs.20000 Rs.150, above Rs.20000 Rs.200.
        StrSql = StrSql & vbCrLf & "If Not Exists (Select * From [PT Slabs Details] Where DeductorAssesseeNo=@No And Upper(State)='ANDHRA PRADESH') INSERT [dbo].[PT Slabs Details] ([DeductorAssesseeNo], [FinancialYear], [FromRs], [ToRs], [PtPayable], [intRowNO], [State], [PTWEF], [SlabCount], [SlabPeriod]) VALUES (@No, N'2013', N'0', N'15000', 0, 1, N'ANDHRA PRADESH', CAST(0xA1930000 AS SmallDateTime), 3, 0), (@No, N'2013', N'15001', N'20000', 150, 2, N'ANDHRA PRADESH', CAST(0xA1930000 AS SmallDateTime), 3, 0), (@No, N'2013', N'20001', N'Above', 200, 3, N'ANDHRA PRADESH', CAST(0xA1930000 AS SmallDateTime), 3, 0)"
        cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
        cmd.Parameters.AddWithValue("@No", intDeductorAssesseeNo)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Returns the trimmed registered name for a PAN, or "" if the PAN is invalid or any step
    ''' fails.
    ''' </summary>
    Public Function GetNameFromPAN(ByVal MyPAN As String) As String
        Try

            Me.Cursor = Cursors.WaitCursor

            ' Set before validation so that every early exit and every caught error returns "".
            GetNameFromPAN = ""
            If CheckPan(MyPAN) = False Then
                MsgBox("Not a valid PAN.", MsgBoxStyle.Exclamation)
                Exit Function
            End If

            ' Delete the previous result so that a stale name is never returned. If the tool
            ' writes no file, the read throws and the function returns "".
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\PANName.txt") = True Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\PANName.txt")
            End If


            ' Wait=True blocks until the tool exits, so the file is complete before it is read.
            Shell(Application.StartupPath & "\KnowYourPAN.exe " & MyPAN, AppWinStyle.Hide, True)

            GetNameFromPAN = Trim(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\PANName.txt"))

        Catch ex As Exception
            Errors.LogError(ex.Message, "GetNameFromPAN", True)
        Finally
            ' Runs on the invalid-PAN exit too, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End Try
    End Function

End Class
