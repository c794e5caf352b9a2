' Saves an employee's nomination-form data as one SQL batch: the basic details, EPF nominees, EPS
' family members and monthly pension nominees. Each section is added only when its change flag is
' set. Each section deletes the employee's existing rows and then inserts rows taken from the
' form's text boxes or spreadsheet sheets. User-entered text goes in as numbered parameters, while
' the employee keys and the nominee share go in as literal text. The batch runs in one transaction
' on cnTpForms, and the change flags are cleared only after the batch succeeds or when there is
' nothing to run.
Imports System.Data.SqlClient
Partial Public Class frmNominationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three SheetView fields (this one, sprEPFNominee_Sheet1 and sprEPSFamilyMember_Sheet1)
    ''' supply the rows for the three nominee sections of the save; their column order must match
    ''' the insert column lists.
    ''' </summary>
    Friend WithEvents sprMonthlyPensionNominee As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMonthlyPensionNominee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents mnuSpread As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuInsertRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintSheet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboMarritalStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboSex As System.Windows.Forms.ComboBox
    Friend WithEvents cboEmpName As System.Windows.Forms.ComboBox
    Friend WithEvents txtDOB As System.Windows.Forms.TextBox
    Friend WithEvents txtFatherName As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountNo As System.Windows.Forms.TextBox
    Friend WithEvents txtTAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtJoiningDate As System.Windows.Forms.TextBox
    Friend WithEvents txtTAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents sprEPFNominee_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprEPSFamilyMember_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtVerificationEmployerName As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployerDesignation As System.Windows.Forms.TextBox
    Friend WithEvents txtVerificationPlace As System.Windows.Forms.TextBox
    Friend WithEvents mskVerificationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtEsttAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEstTAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtFactoryName As System.Windows.Forms.TextBox
    Friend WithEvents mskEPSDate As System.Windows.Forms.MaskedTextBox

    'Declare Variables
    Dim blnFormChange As Boolean
    ''' <summary>
    ''' Each flag selects whether its section's delete/insert block is added to the batch;
    ''' blnFormChange covers the basic-details block.
    ''' </summary>
    Dim blnEPFNomineeChanges As Boolean
    Dim blnEPFFamilyChange As Boolean
    Dim blnEMPPensionMemberChange As Boolean
    ''' <summary>
    ''' Both keys start at -1 and are written as literals into every Where clause and Values list,
    ''' so a save before they are set targets employee -1.
    ''' </summary>
    Dim intEmpIDNo As Long = -1
    Dim intEmpAssesseeNo As Long = -1

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        'Set Mdi Parent To The Parent Form That Is TaxProMainForm
        Me.MdiParent = My.Forms.frmTaxProMainForm
    End Sub

    Private Function AddSqlParameter(ByVal sqlParams As List(Of SqlParameter), ByVal value As String) As String
        Dim paramName As String = "@p" & sqlParams.Count.ToString
        sqlParams.Add(New SqlParameter(paramName, value))
        Return paramName
    End Function

    Private Sub SaveEmployeeBasicDetails()
        'EPF/EPS Forms
        Dim sqlParams As New List(Of SqlParameter)
        ' The wait cursor set here is restored in the Finally block, whether or not the save
        ' fails.
        Try
            Cursor = Cursors.WaitCursor
            ' If this block is skipped, the If tests below rely on StrSql being empty; in Visual
            ' Basic, a StrSql of Nothing also compares equal to "".
            If blnFormChange = True Then
                'Basic Details Updation.
                StrSql = "Delete From [Employee Nominee Basic Details] Where EmployeeId=" & intEmpIDNo.ToString & " And EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                ' Deleting and then re-inserting replaces the single basic-details row; the
                ' statements are joined with vbCrLf and run as one batch. Dates go in as whatever
                ' text the boxes hold.
                StrSql = StrSql & vbCrLf & "Insert Into [Employee Nominee Basic Details] " & _
                                            "(EmployeeId,EmployeeAssesseeNo,EmployeeName,EmployeeFathername,EmpDOB,EmpSex, " & _
                                            "EmpmarritalStatus,EmpAccountNo,Paddr1,Paddr2,Taddr1,Taddr2,JoingDate,EPSDate,VerificationName,Verificationdate,verificationPlace,EmployerDesignation,EmployerName,EmployerAddr1,EmployerAddr2) " & _
                                            "Values (" & intEmpIDNo.ToString & "," & intEmpAssesseeNo.ToString & "," & AddSqlParameter(sqlParams, cboEmpName.Text) & "," & AddSqlParameter(sqlParams, txtFatherName.Text) & ", " & AddSqlParameter(sqlParams, txtDOB.Text) & "," & AddSqlParameter(sqlParams, cboSex.Text) & "," & AddSqlParameter(sqlParams, cboMarritalStatus.Text) & ", " & _
                                            AddSqlParameter(sqlParams, txtAccountNo.Text) & "," & AddSqlParameter(sqlParams, txtPAddr1.Text) & "," & AddSqlParameter(sqlParams, txtPAddr2.Text) & "," & AddSqlParameter(sqlParams, txtTAddr1.Text) & "," & AddSqlParameter(sqlParams, txtTAddr2.Text) & "," & AddSqlParameter(sqlParams, txtJoiningDate.Text) & "," & AddSqlParameter(sqlParams, mskEPSDate.Text) & "," & AddSqlParameter(sqlParams, txtVerificationEmployerName.Text) & "," & AddSqlParameter(sqlParams, mskVerificationDate.Text) & "," & AddSqlParameter(sqlParams, txtVerificationPlace.Text) & "," & AddSqlParameter(sqlParams, txtEmployerDesignation.Text) & "," & AddSqlParameter(sqlParams, txtFactoryName.Text) & "," & AddSqlParameter(sqlParams, txtEstTAddr1.Text) & "," & AddSqlParameter(sqlParams, txtEsttAddr2.Text) & ")"

            End If

            If blnEPFNomineeChanges = True Then
                ' The If/Else only decides whether a vbCrLf separator is needed before this
                ' Delete.
                If StrSql = "" Then
                    StrSql = "Delete From [Employee EPF Details] Where EmployeeID=" & intEmpIDNo.ToString & " And EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Employee EPF Details] Where EmployeeID=" & intEmpIDNo.ToString & " And EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                End If

                ' When the sheet reports no non-empty rows the loop does not run, so the section's
                ' existing rows are deleted and none are inserted.
                For i As Integer = 0 To sprEPFNominee_Sheet1.NonEmptyRowCount - 1
                    ' The share in column 4 goes through Val and is written as a literal number,
                    ' not a parameter. Val reads leading numeric text, so "12.5x" becomes 12.5 and
                    ' "abc" becomes 0.
                    StrSql = StrSql & vbCrLf & "Insert Into [Employee EPF Details]" & _
                                            " (EmployeeID,EmployeeAssesseeNo,NomineeName,NomineeAddr,NomineeRelationShip,NomineeDOB,NomineeShare,MinorDetails) values " & _
                                            "(" & intEmpIDNo.ToString & "," & intEmpAssesseeNo.ToString & "," & _
                                                AddSqlParameter(sqlParams, sprEPFNominee_Sheet1.Cells(i, 0).Text) & "," & _
                                                AddSqlParameter(sqlParams, sprEPFNominee_Sheet1.Cells(i, 1).Text) & "," & _
                                                AddSqlParameter(sqlParams, sprEPFNominee_Sheet1.Cells(i, 2).Text) & "," & _
                                                AddSqlParameter(sqlParams, sprEPFNominee_Sheet1.Cells(i, 3).Text) & "," & _
                                                Val(sprEPFNominee_Sheet1.Cells(i, 4).Text).ToString & "," & _
                                                AddSqlParameter(sqlParams, sprEPFNominee_Sheet1.Cells(i, 5).Text) & ")"
                Next
            End If

            ' The EPS family-member sheet is guarded by blnEPFFamilyChange; its columns 0–3 map to
            ' name, address, DOB and relationship.
            If blnEPFFamilyChange = True Then
                If StrSql = "" Then
                    StrSql = "Delete From [Employee EPS Details] Where EmployeeID=" & intEmpIDNo.ToString & " And EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Employee EPS Details] Where EmployeeID=" & intEmpIDNo.ToString & " And EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                End If

                ' Each row adds four parameters, so parameter numbers keep rising across all
                ' sections of the batch.
                For i As Integer = 0 To sprEPSFamilyMember_Sheet1.NonEmptyRowCount - 1
                    StrSql = StrSql & vbCrLf & "Insert Into [Employee EPS Details] (EmployeeID,EmployeeAssesseeNo,FamilyMemberName,FamilyMemberAddr,FamilyMemberDOB,Relationship) " & _
                                            "Values (" & intEmpIDNo.ToString & "," & intEmpAssesseeNo.ToString & "," & _
                                                AddSqlParameter(sqlParams, sprEPSFamilyMember_Sheet1.Cells(i, 0).Text) & "," & _
                                                AddSqlParameter(sqlParams, sprEPSFamilyMember_Sheet1.Cells(i, 1).Text) & ", " & _
                                                AddSqlParameter(sqlParams, sprEPSFamilyMember_Sheet1.Cells(i, 2).Text) & "," & _
                                                AddSqlParameter(sqlParams, sprEPSFamilyMember_Sheet1.Cells(i, 3).Text) & ")"
                Next
            End If

            ' The pension-nominee sheet uses only columns 0–2: name, DOB and relationship.
            If blnEMPPensionMemberChange = True Then
                If StrSql = "" Then
                    StrSql = "Delete From [Employee Monthly Pension Nominee Details] Where EmployeeID=" & intEmpIDNo.ToString & " And EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                Else
                    StrSql = StrSql & vbCrLf & "Delete From [Employee Monthly Pension Nominee Details] Where EmployeeID=" & intEmpIDNo.ToString & " And EmployeeAssesseeNo=" & intEmpAssesseeNo.ToString & ""
                End If

                For i As Integer = 0 To sprMonthlyPensionNominee_Sheet1.NonEmptyRowCount - 1
                    StrSql = StrSql & vbCrLf & "Insert Into [Employee Monthly Pension Nominee Details] (EmployeeID,EmployeeAssesseeNo,NomineeName,DOb,RelationShip) " & _
                                            "Values (" & intEmpIDNo.ToString & "," & intEmpAssesseeNo.ToString & "," & _
                                                AddSqlParameter(sqlParams, sprMonthlyPensionNominee_Sheet1.Cells(i, 0).Text) & "," & _
                                                AddSqlParameter(sqlParams, sprMonthlyPensionNominee_Sheet1.Cells(i, 1).Text) & "," & _
                                                AddSqlParameter(sqlParams, sprMonthlyPensionNominee_Sheet1.Cells(i, 2).Text) & ")"
                Next
            End If

            ' When no flag was set StrSql is still empty, so no command is built, yet the flags
            ' below are still cleared.
            If StrSql <> "" Then
                ' All parameters in sqlParams are attached to this single command, matching the @p
                ' names embedded throughout the batch text.
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddRange(sqlParams.ToArray)
                ' A CommandTimeout of 0 lets the batch run without a time limit.
                sqlCmdTPForms.CommandTimeout = 0
                ' The deletes and inserts run in one transaction, so a failed insert leaves the
                ' rows saved earlier in place.
                Dim trnSave As SqlClient.SqlTransaction = cnTpForms.BeginTransaction
                ' BeginTransaction requires cnTpForms to be open already, and SqlClient refuses to
                ' run a command on a connection with a pending local transaction unless the
                ' command is enlisted in that transaction.
                sqlCmdTPForms.Transaction = trnSave
                Try
                    sqlCmdTPForms.ExecuteNonQuery()
                    trnSave.Commit()
                Catch
                    trnSave.Rollback()
                    ' Rethrowing skips the flag resets below, so the pending changes stay marked
                    ' and a later save resends them; the outer Catch logs the message.
                    Throw
                End Try
            End If
            ' These resets run only after a successful commit or when there was nothing to save.
            blnFormChange = False
            blnEPFFamilyChange = False
            blnEPFNomineeChanges = False
            blnEMPPensionMemberChange = False
        Catch ex As Exception
            LogError(ex.Message, "SaveEmployeeBasicDetails", True)
        Finally
            ' Clearing the shared StrSql makes the next call start a fresh batch, because Nothing
            ' compares equal to "" in the tests above.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
