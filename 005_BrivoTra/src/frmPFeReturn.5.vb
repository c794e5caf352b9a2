' Builds a delimited text return file from the rows of the form's spread grid, deletes a month's
' stored return records, and handles closing, export and note display. The file name comes from
' the first deduction-detail row whose PFState matches the state chosen on the organisation form.
' The user confirms, picks a save location, and then each grid row is written as one line.
' Deleting removes the records for the current deductor, month and year, then reloads the grid.
Imports FarPoint.Win.Spread.CellType
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.KeyboardMap
Imports FarPoint.Interop.Excel
Imports FarPoint.Excel
Partial Public Class frmPFeReturn
    Inherits System.Windows.Forms.Form

    Private Sub btnPrepareFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrepareFile.Click
        Dim strContent As String
        Dim strFileName As String = Nothing
        Try
            ' The name is CodeNo followed by PFEXTN from the first matching row, with DBNull read
            ' as empty. If no row matches, Select returns an empty array, indexing (0) throws, the
            ' empty Catch swallows it, and strFileName stays Nothing.
            strFileName = IIf(IsDBNull(dsDedPFDet.Tables(0).Select("PFState = '" & frmOrganisationIndex.cboState.Text & "'")(0).Item("CodeNo")) = True, "", dsDedPFDet.Tables(0).Select("PFState = '" & frmOrganisationIndex.cboState.Text & "'")(0).Item("CodeNo")) & IIf(IsDBNull(dsDedPFDet.Tables(0).Select("PFState = '" & frmOrganisationIndex.cboState.Text & "'")(0).Item("PFEXTN")) = True, "", dsDedPFDet.Tables(0).Select("PFState = '" & frmOrganisationIndex.cboState.Text & "'")(0).Item("PFEXTN"))
            ' Slashes are stripped so the code can be used as a file name; a CodeNo of "A/12" with
            ' PFEXTN "X" gives "A12X".
            strFileName = Replace(strFileName, "/", "")
        Catch ex As Exception

        End Try
        ' Answering No exits before any dialog opens or any file is touched.
        If MsgBox("The ECR generated through this function is based on the data entered or uploaded through the various functions of this software and the employers who wish to generate the ECR for uploading the electronic return for remittance should satisfy themselves on the correctness of the data of this monthly return.! Are you sure you want to create ECR file", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        ' The loop below writes to file number 3 without opening it here, so it depends on that
        ' file being open once this returns True.
        If frmAnnualReturn2.OpenSaveDialog(strFileName, "") = False Then Exit Sub
        Try
            ' Only rows up to NonEmptyRowCount are written, one output line per row and none when
            ' the grid is empty.
            For i = 0 To sprPF_Sheet1.NonEmptyRowCount - 1
                strContent = Nothing
                ' Each line has 25 fields from columns 0 to 24, joined by "#~#" with no separator
                ' after the last field.
                strContent = sprPF_Sheet1.Cells(i, 0).Text.Trim & "#~#"  'uan
                strContent = strContent & sprPF_Sheet1.Cells(i, 1).Text.Trim & "#~#" 'member name
                strContent = strContent & sprPF_Sheet1.Cells(i, 2).Text.Trim & "#~#" 'Gross Wages
                strContent = strContent & sprPF_Sheet1.Cells(i, 3).Text.Trim & "#~#" 'EPF wages
                strContent = strContent & sprPF_Sheet1.Cells(i, 4).Text.Trim & "#~#" 'EPS Wages
                strContent = strContent & sprPF_Sheet1.Cells(i, 5).Text.Trim & "#~#" 'EDLI Wages
                strContent = strContent & sprPF_Sheet1.Cells(i, 6).Text.Trim & "#~#" 'Cont Epf
                strContent = strContent & sprPF_Sheet1.Cells(i, 7).Text.Trim & "#~#" 'Cont Eps 8.33
                strContent = strContent & sprPF_Sheet1.Cells(i, 8).Text.Trim & "#~#" 'Cont epf diff (12-8.33)
                strContent = strContent & sprPF_Sheet1.Cells(i, 9).Text.Trim & "#~#" 'NcP days
                strContent = strContent & sprPF_Sheet1.Cells(i, 10).Text.Trim & "#~#" 'Refund of advance
                strContent = strContent & sprPF_Sheet1.Cells(i, 11).Text.Trim & "#~#"
                strContent = strContent & sprPF_Sheet1.Cells(i, 12).Text.Trim & "#~#"
                strContent = strContent & sprPF_Sheet1.Cells(i, 13).Text.Trim & "#~#"
                strContent = strContent & sprPF_Sheet1.Cells(i, 14).Text.Trim & "#~#"
                strContent = strContent & sprPF_Sheet1.Cells(i, 15).Text.Trim & "#~#"
                strContent = strContent & sprPF_Sheet1.Cells(i, 16).Text.Trim & "#~#"
                strContent = strContent & sprPF_Sheet1.Cells(i, 17).Text.Trim & "#~#"
                strContent = strContent & sprPF_Sheet1.Cells(i, 18).Text.Trim & "#~#"
                ' Column 19 is cut to its first character, so "Yes" is written as "Y".
                strContent = strContent & Microsoft.VisualBasic.Left(sprPF_Sheet1.Cells(i, 19).Text.Trim, 1) & "#~#"
                strContent = strContent & sprPF_Sheet1.Cells(i, 20).Text.Trim & "#~#"
                strContent = strContent & sprPF_Sheet1.Cells(i, 21).Text.Trim & "#~#"
                strContent = strContent & sprPF_Sheet1.Cells(i, 22).Text.Trim & "#~#"
                strContent = strContent & sprPF_Sheet1.Cells(i, 23).Text.Trim & "#~#"
                ' Unlike the other columns, this one is not trimmed before taking its first
                ' character, so a leading space is written as the field.
                strContent = strContent & Microsoft.VisualBasic.Left(sprPF_Sheet1.Cells(i, 24).Text, 1)
                PrintLine(3, strContent)
            Next i
            ' Closing file 3 here and again in the Catch releases the handle whether or not every
            ' row was written.
            FileClose(3)
            MsgBox("File Generated Succesfully")
        Catch ex As Exception
            ' A failure part-way leaves the lines already written in the file, and the error is
            ' only logged.
            LogError(ex.ToString, "frmPFeReturn - btnPrepareFle", True)
            FileClose(3)
        End Try
    End Sub

    ''' <summary>
    ''' There is no confirmation and no error handling; the command runs on cnTpForms as it is.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim SqlCom As New SqlClient.SqlCommand
        StrSql = "Delete  from PFeReturn where DeductorAssesseeNo = @DeductorAssesseeNo And PFMonth = @PFMonth And FY = @FY"
        SqlCom = New SqlClient.SqlCommand(StrSql, cnTpForms)
        SqlCom.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo.ToString)
        SqlCom.Parameters.AddWithValue("@PFMonth", cboMonth.Text)
        ' FY is matched on only the first four characters of the financial year text.
        SqlCom.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        SqlCom.ExecuteNonQuery()
        ' The grid is reloaded so it shows the table after the deletion.
        LoadPFReturnDetails()
        MsgBox("Details Deleted Sucessfully!", MsgBoxStyle.Information)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        ' The whole sprPF control is passed to the shared export helper.
        ExportoExcel(sprPF)
    End Sub

    Private Sub lnklblNotes_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' BringToFront keeps the note group above overlapping controls while the pointer is over
        ' the link.
        grpNote.Visible = True
        grpNote.BringToFront()
    End Sub

    Private Sub lnklblNotes_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The note is shown only while the pointer stays over the link.
        grpNote.Visible = False
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' The address opens in the system's default handler for web links.
        System.Diagnostics.Process.Start("http://esewa.epfoservices.in/")
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
