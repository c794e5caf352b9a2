' Handles UI events on the employee PF challan form. Keystrokes in the five masked date boxes go
' to GetCustomDate. Two checkboxes act as exclusive grouping options, and clicking a registration
' number copies it into the establishment code. Choosing a challan clears the form and reloads it,
' then resets the shared query fields StrSql, sqlCmdTPForms and sqlReaderTPForms whatever the
' outcome.
Imports System
Imports System.Data.SqlClient

Partial Public Class frmChallanForEmployeePF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All five date boxes hand the box and the typed character to GetCustomDate.
    ''' </summary>
    Private Sub mskPart1Presentationdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskPart1Presentationdate.KeyPress
        GetCustomDate(mskPart1Presentationdate, e.KeyChar)
    End Sub

    Private Sub mskPart1RealisationDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskPart1RealisationDate.KeyPress
        GetCustomDate(mskPart1RealisationDate, e.KeyChar)
    End Sub
    Private Sub mskpart2ChqDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskpart2ChqDate.KeyPress
        GetCustomDate(mskpart2ChqDate, e.KeyChar)
    End Sub

    Private Sub mskPArt2PresentaionDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskPArt2PresentaionDate.KeyPress
        GetCustomDate(mskPArt2PresentaionDate, e.KeyChar)
    End Sub

    Private Sub mskPart2RealisationDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskPart2RealisationDate.KeyPress
        GetCustomDate(mskPart2RealisationDate, e.KeyChar)
    End Sub
    Private Sub chkStateWise_Click(sender As Object, e As EventArgs) Handles chkStateWise.Click
        ' Only a check clears the other box, and unchecking changes nothing, so clicks leave at
        ' most one of the two checked.
        If chkStateWise.Checked = True Then
            chkRegistrationNoWise.Checked = False
        End If
    End Sub
    Private Sub chkRegistrationNoWise_Click(sender As Object, e As EventArgs) Handles chkRegistrationNoWise.Click
        If chkRegistrationNoWise.Checked = True Then
            chkStateWise.Checked = False
        End If
    End Sub
    Private Sub cboRegistrationNo_Click(sender As Object, e As EventArgs) Handles cboRegistrationNo.Click
        txtEstablishmentCode.Text = cboRegistrationNo.Text
    End Sub

    Private Sub cboChallanList1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboChallanList1.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Exit Sub here still runs the Finally block, so the wait cursor is restored even when
            ' nothing is selected.
            If cboChallanList1.SelectedIndex = -1 Then Exit Sub

            ' Clearing first keeps values from the previously shown challan off the form wherever
            ' LoadData does not overwrite them.
            Call ResetForm()

            Call LoadData()

        Catch ex As Exception
            Call LogError(ex.Message, "cboChallanList1_SelectedIndexChanged", True)

        Finally
            ' Runs on success, failure and early exit, closing any reader left open by LoadData.
            StrSql = ""
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.epfindia.gov.in/site_docs/PDFs/MiscPDFs/ContributionRate.pdf")
    End Sub
End Class
