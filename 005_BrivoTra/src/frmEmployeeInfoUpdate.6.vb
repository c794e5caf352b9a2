Imports System.Data.SqlClient

Partial Public Class frmEmployeeInfoUpdate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the ESIC panel from the [Employee ESIC Details] row of the employee on the active
    ''' grid row: applicability (1), ESIC number and effective date. The fields are cleared first,
    ''' so an employee without a row shows blanks. Errors are logged and not rethrown.
    ''' </summary>
    Private Sub loadESICDetails()
        On Error GoTo L1
        Dim daESIC As SqlDataAdapter
        Dim dtESIC As New DataTable
        txtESICRegNo.Text = Nothing
        mskESICDate.Text = ""
        chkESICApplicable.Checked = False

        StrSql = "Select * From [Employee ESIC Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID"
        daESIC = New SqlDataAdapter(StrSql, cnTpForms)
        daESIC.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprEmployeeInfo_Sheet1.Cells(sprEmployeeInfo_Sheet1.ActiveRowIndex, 2).Text)
        daESIC.Fill(dtESIC)
        If dtESIC.Rows.Count > 0 Then
            With dtESIC.Rows(0)
                chkESICApplicable.Checked = (Val(IIf(IsDBNull(.Item("ESICApplicable")), 0, .Item("ESICApplicable")) & "") = 1 Or (.Item("ESICApplicable") & "") = "True")
                txtESICRegNo.Text = IIf(IsDBNull(.Item("ESICID")), "", .Item("ESICID"))
                mskESICDate.Text = IIf(IsDBNull(.Item("ESICEffectiveDate")), "", .Item("ESICEffectiveDate"))
            End With
        End If
L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmEmployeeInfoUpdate - loadESICDetails", True)
        Resume L0
    End Sub

End Class
