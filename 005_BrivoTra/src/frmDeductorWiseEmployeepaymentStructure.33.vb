' Sends the menu command for customizing every employee's payslip to one of two generation
' routines, chosen by a flag on TPFormMain.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports FarPoint.Calc


Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region "Payslip PDF Customize"
    Private Sub CustomizePayslipsForAllEmployeesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CustomizePayslipsForAllEmployeesToolStripMenuItem.Click
        ' The flag is read anew on each click, so a change to it takes effect on the next click.
        If TPFormMain.blnCustomizePayslipVeltetra = True Then
            GenerateCustomizePayslipAllVeltetra()
        Else
            GenerateCustomizePayslipAll()
        End If

    End Sub


#End Region

End Class
