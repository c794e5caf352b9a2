' Two combo-box handlers on the deductor options form choose which grid is shown and fill the
' customise list. Picking a list option switches visibility among three grids and records the
' index in intPreviousOption. Picking a customise option reads items for the current deductor and
' status from [EnterPrize Customised Items] into sprCustomiseList. Both handlers use the form's
' shared StrSql, command and reader fields, and in Finally they clear them and close any reader
' left open.
Imports System.Data.SqlClient

Partial Public Class frmDeductorOptions
    Inherits System.Windows.Forms.Form

    Private Sub cboSelectListOption_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSelectListOption.SelectedIndexChanged
        Try

            ' A cleared selection (-1) only resets intPreviousOption and leaves grid visibility as
            ' it was.
            Select Case cboSelectListOption.SelectedIndex
                Case -1
                    intPreviousOption = -1
                Case 0
                    sprDesignation.Visible = False
                    sprDefinedEmpClass.Visible = True
                    sprDefinedEmployeeLevels.Visible = False
                    intPreviousOption = 0
                Case 1
                    sprDefinedEmployeeLevels_Sheet1.Cells(0, 0).Note = "In case of Government Organisation define the Level or Grades as per the Grade Pay ."
                    sprDefinedEmployeeLevels.Visible = True
                    sprDefinedEmpClass.Visible = False
                    sprDesignation.Visible = False
                    intPreviousOption = 1
                Case 2
                    intPreviousOption = 2
                    sprDefinedEmpClass.Visible = False
                    sprDesignation.Visible = True
                    sprDefinedEmployeeLevels.Visible = False
            End Select
        Catch ex As Exception
            LogError(ex.Message, "cboSelectListOption_SelectedIndexChanged", True)
        Finally
            ' No query runs here, but the shared fields are still reset and any open reader is
            ' closed.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        End Try
    End Sub

    Private Sub cboCustomiseOption1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCustomiseOption1.SelectedIndexChanged
        Dim intLoop As Integer
        Try
            If cboCustomiseOption1.SelectedIndex = -1 Then Exit Sub

            sprCustomiseList_Sheet1.Columns(0).Label = cboCustomiseOption1.Text & " List"
            ' The deductor number and status are written into the SQL text as integers, while the
            ' item type is passed as a parameter. Nulls and single-space items are skipped, and
            ' rows come back in SeqNo order.
            StrSql = "Select CustomiseItem From [EnterPrize Customised Items] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And CustomiseStatus=" & intCustomiseStatus.ToString & " And CustomiseItemType=@CustomiseItemType And CustomiseItem Is Not Null And CustomiseItem <> ' ' Order By SeqNo"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@CustomiseItemType", cboCustomiseOption1.Text)
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            ' Setting RowCount to 0 and then to 50 drops the previous list and leaves 50 empty
            ' rows.
            sprCustomiseList_Sheet1.RowCount = 0
            sprCustomiseList_Sheet1.RowCount = 50

            ' This type gets three fixed entries in rows 0–2, so database items start at row 3.
            If cboCustomiseOption1.Text = "Employement Type" Then
                sprCustomiseList_Sheet1.Cells(0, 0).Text = "On Payroll"
                sprCustomiseList_Sheet1.Cells(1, 0).Text = "On Contract"
                sprCustomiseList_Sheet1.Cells(2, 0).Text = "On Dailywages"
                intLoop = 3
            Else
                intLoop = 0
            End If

            If sqlReaderTPForms.HasRows = True Then
                Do While sqlReaderTPForms.Read()
                    ' With 50 rows, the item at index 49 first inserts a row there, giving 51
                    ' rows. So the last row stays blank, and each further item adds one row.
                    If intLoop >= sprCustomiseList_Sheet1.RowCount - 1 Then sprCustomiseList_Sheet1.AddRows(intLoop, 1)
                    sprCustomiseList_Sheet1.Cells(intLoop, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item(0)), "", sqlReaderTPForms.Item(0))
                    intLoop = intLoop + 1
                Loop
            End If
            sqlReaderTPForms.Close()

        Catch ex As Exception
            LogError(ex.Message, "cboCustomiseOption_SelChange", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        End Try
    End Sub

End Class
