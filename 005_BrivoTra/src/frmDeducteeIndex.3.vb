' Loads one deductee's saved details into the edit controls of this form, then, for an existing
' deductee, lists the payment natures found in that deductee's transactions. The query runs
' through the command, reader and SQL-text fields shared on TPFormMain, so the reader must be
' closed before the data adapter uses the same connection. TPFormMain.blnNewDeductee gates every
' step that needs an existing record, and the ListView's selected item supplies the work status.
' Any runtime error is logged and then flows into the same cleanup block as a normal exit.
#Region " Imports "
Imports System.Drawing.Color
Imports System.Data.OleDb
Imports System.Data
Imports VB = Microsoft.VisualBasic
#End Region

Partial Public Class frmDeducteeIndex
    Inherits System.Windows.Forms.Form

#Region " Deductee Info "
    Private Sub LoadDeucteeInfo(ByVal intDeducteeIdNo As Integer, ByVal intDeductorIdNo As Integer)
        ' Any runtime error from here on jumps to Err_Renamed, which logs it and then resumes into
        ' the Err_Ext cleanup.
        On Error GoTo Err_Renamed
        ' A selected list item is required because its seventh subitem is read at the end; with
        ' nothing selected the form is left unchanged.
        If lstAssesseeDisplay.SelectedItems.Count = 0 Then Exit Sub
        With lstAssesseeDisplay.SelectedItems(0)
            TPFormMain.StrSql = "Select * From [DeducteeInfo] Where DeductorId=@DeductorId And DeducteeId=@DeducteeId"
            TPFormMain.sqlCmdTPForms = New SqlClient.SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
            TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DeductorId", intDeductorIdNo)
            TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DeducteeId", intDeducteeIdNo)
            TPFormMain.sqlReaderTPForms = TPFormMain.sqlCmdTPForms.ExecuteReader
            If TPFormMain.sqlReaderTPForms.HasRows() Then
                ' The query filters on both ids, but if several rows still match, each one
                ' overwrites the controls, so the last row read is what the form shows.
                While TPFormMain.sqlReaderTPForms.Read
                    ' The shared deductee id is set only when editing an existing deductee, and
                    ' the transaction query below reads it, so that query depends on this
                    ' assignment.
                    If TPFormMain.blnNewDeductee = False Then
                        TPFormMain.intDeducteeAssesseeNo = CInt(TPFormMain.sqlReaderTPForms("AssesseeNo"))
                        TPFormMain.intDeducteeId = CInt(TPFormMain.sqlReaderTPForms("DeducteeId"))
                        txtDeducteeId.Text = CStr(TPFormMain.sqlReaderTPForms("DeducteeId"))
                    End If
                    txtDeducteePAN.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PAN")), "", (TPFormMain.sqlReaderTPForms("PAN"))))
                    ' A PAN that fails TPFormMain.CheckPan is shown in red and a valid one in
                    ' black, so the user sees the problem without being blocked.
                    If TPFormMain.CheckPan(txtDeducteePAN.Text) = False Then
                        txtDeducteePAN.ForeColor = Color.Red
                    Else
                        txtDeducteePAN.ForeColor = Color.Black
                    End If
                    cboDeducteeStatus.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Status")), "", TPFormMain.sqlReaderTPForms("Status")))
                    ' Doubled apostrophes in the stored name are turned back into single ones, so
                    ' "O''Neil" is shown as "O'Neil".
                    txtDeducteeName.Text = VB.Replace(CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Name")), "", (TPFormMain.sqlReaderTPForms("Name")))), "''", Chr(39))
                    txtDeducteeAddr1.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Address1")), "", TPFormMain.sqlReaderTPForms("Address1")))
                    txtDeducteeAddress2.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Address2")), "", TPFormMain.sqlReaderTPForms("Address2")))
                    txtDeducteeAddress3.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Address3")), "", TPFormMain.sqlReaderTPForms("Address3")))
                    txtDeducteeAddr4.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Address4")), "", TPFormMain.sqlReaderTPForms("Address4")))
                    txtDeducteeCity.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("City")), "", TPFormMain.sqlReaderTPForms("City")))
                    txtDeducteeDistrict.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("District")), "", TPFormMain.sqlReaderTPForms("District")))
                    cboDeducteeState.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("State")), "", TPFormMain.sqlReaderTPForms("State")))
                    txtDeducteePIN.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("PIN")), "", TPFormMain.sqlReaderTPForms("PIN")))
                    txtDeducteeStd.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("StdCode")), "", TPFormMain.sqlReaderTPForms("StdCode")))
                    txtDeducteePhone.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Phone")), "", TPFormMain.sqlReaderTPForms("Phone")))
                    txtDeducteeCellNo.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("CellNo")), "", TPFormMain.sqlReaderTPForms("CellNo")))
                    txtDeducteeEmail.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Email")), "", TPFormMain.sqlReaderTPForms("Email")))
                    cboDeducteeWard.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Ward")), "", TPFormMain.sqlReaderTPForms("Ward")))
                    txtDeducteeRemark.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Remark")), "", TPFormMain.sqlReaderTPForms("Remark")))
                    cboDeducteeResidentialStatus.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ResStatus")), "", TPFormMain.sqlReaderTPForms("ResStatus")))
                    cboDeducteeGroup.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Group")), "", TPFormMain.sqlReaderTPForms("Group")))
                    txtContactPerson.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("ContactPerson")), "", TPFormMain.sqlReaderTPForms("ContactPerson")))
                    cboBranch.Text = CStr(IIf(IsDBNull(TPFormMain.sqlReaderTPForms("Branch")), "", TPFormMain.sqlReaderTPForms("Branch")))
                End While
            End If
            ' The reader is closed here because the adapter below uses the same connection, and a
            ' connection can have only one open reader at a time.
            TPFormMain.sqlReaderTPForms.Close()

            If TPFormMain.blnNewDeductee = False Then
                Dim dtTransactionNature As New DataTable
                TPFormMain.StrSql = "Select * From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And DeducteeID=@DeducteeID And  FY=@FY And NatureOfPayment Is Not Null And NatureOfPayment <> '' Order By NatureOfPayment,PaymentDate"
                adTransactionDetails = New SqlClient.SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
                adTransactionDetails.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
                adTransactionDetails.SelectCommand.Parameters.AddWithValue("@DeducteeID", TPFormMain.intDeducteeId)
                ' Only the first four characters of strFY are matched against the FY column, so a
                ' value starting "2023" is passed as "2023".
                adTransactionDetails.SelectCommand.Parameters.AddWithValue("@FY", VB.Left(strFY, 4))
                adTransactionDetails.Fill(dsTransactionDetails, "TransactionDetails")
                ' This builds a table of the distinct NatureOfPayment values from the loaded
                ' transactions. The query has already excluded null and empty natures.
                dtTransactionNature = dsTransactionDetails.Tables(0).DefaultView.ToTable(True, "NatureOfPayment")
                Dim drwAll As DataRow = dtTransactionNature.NewRow()
                drwAll(0) = "(ALL)"
                ' An "(ALL)" row is put at index 0 so that it becomes the first choice in the
                ' section combo, ahead of the real natures.
                dtTransactionNature.Rows.InsertAt(drwAll, 0)
                cboDeducteeSection.DataSource = dtTransactionNature
                cboDeducteeSection.DisplayMember = dtTransactionNature.Columns(0).ColumnName
            End If
            If TPFormMain.blnNewDeductee = False Then
                ' The work status comes from the seventh column (index 6) of the selected ListView
                ' item, not from the database row.
                cboAssignWorkStatus.Text = .SubItems(6).Text
            End If
        End With
Err_Ext:
        TPFormMain.StrSql = Nothing
        TPFormMain.sqlCmdTPForms = Nothing
        ' This runs on both the normal and the error path, so a reader left open when an error
        ' occurs is still closed here.
        If TPFormMain.sqlReaderTPForms IsNot Nothing Then TPFormMain.sqlReaderTPForms.Close()
        Exit Sub
Err_Renamed:
        LogError(Err.Description, "frmAI - LoadDeucteeInfo", True)
        ' Resume clears the error state and continues at Err_Ext, so the shared command and SQL
        ' text are reset before the method exits.
        Resume Err_Ext
    End Sub


#End Region

End Class
