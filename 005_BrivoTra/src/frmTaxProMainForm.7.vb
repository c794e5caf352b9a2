' Opens child forms from the main form's menu and, for one item, writes an Excel template file.
' Most handlers share one shape: optional guards that read shared state, then reuse of the form
' object the name refers to, raised if it is already visible and otherwise shown and raised. The
' guards run in a fixed order: first frmOrganisationIndex.blnWorkInitialised must be False, then
' intDeductorAssesseeNo must be nonzero. The MIS report handler adds a permission check that sets
' the class fields AccessStatus and blnReadOnly before opening. The template handler builds an
' .xls header row from frmImportFromExcell.ExcelColumns.
Imports System.Data
Imports PrideTor
Imports RestSharp
Imports CustomException
Imports TeamNet.Data.Fileexport
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.net
Imports FarPoint.Win
Imports CrystalDecisions.CrystalReports.Engine
Imports FileHandling
Imports Microsoft.Office.Interop.Word
Imports System.Web

Partial Public Class frmTaxProMainForm
    Inherits System.Windows.Forms.Form

#Region " Menu Tab Item Click"

    ''' <summary>
    ''' The two guards here, with these exact messages, also come before each employee and payroll
    ''' report handler down to EmployeeControl. A new report of this kind needs both guards, or it
    ''' could open before an organisation is chosen.
    ''' </summary>
    Private Sub Form16FY1112ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form16FY1112ToolStripMenuItem.Click
        ' While blnWorkInitialised on frmOrganisationIndex is True the report is refused. This
        ' check runs before the organisation check, so when both fail the user sees only this
        ' message.
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Zero means no organisation is selected. Any other number lets the form open, because the
        ' handler makes no further check on its value.
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A visible form is only raised, so a repeat click reuses the open window. A hidden one is
        ' shown and then raised, so both branches end with the form on top.
        If frmForm16New.Visible Then
            frmForm16New.BringToFront()
        Else
            frmForm16New.Show()
            frmForm16New.BringToFront()
        End If
    End Sub
    Private Sub EmployeeSalaryVoucherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeSalaryVoucherToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If frmEmpSalaryVoucher.Visible Then
            frmEmpSalaryVoucher.BringToFront()
        Else
            frmEmpSalaryVoucher.Show()
            frmEmpSalaryVoucher.BringToFront()
        End If
    End Sub
    Private Sub EmployeeWiseAttendanceRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeWiseAttendanceRegisterToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If frmEmployeeWiseAttendenceRegister.Visible Then
            frmEmployeeWiseAttendenceRegister.BringToFront()
        Else
            frmEmployeeWiseAttendenceRegister.Show()
            frmEmployeeWiseAttendenceRegister.BringToFront()
        End If
    End Sub
    Private Sub SalaryControlStatementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalaryControlStatementToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If frmReportSalaryControl.Visible Then
            frmReportSalaryControl.BringToFront()
        Else
            frmReportSalaryControl.Show()
            frmReportSalaryControl.BringToFront()
        End If
    End Sub
    Private Sub MusterRollCumWagesRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MusterRollCumWagesRegisterToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If frmMasterRollCumWagesRegister.Visible Then
            frmMasterRollCumWagesRegister.BringToFront()
        Else
            frmMasterRollCumWagesRegister.Show()
            frmMasterRollCumWagesRegister.BringToFront()
        End If
    End Sub
    Private Sub PaySheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaySheetToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If frmEmpPaysheet.Visible Then
            frmEmpPaysheet.BringToFront()
        Else
            frmEmpPaysheet.Show()
            frmEmpPaysheet.BringToFront()
        End If
    End Sub
    Private Sub EmployeeControlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeControlToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If frmEmployeeDOJDOLDOBDetails.Visible Then
            frmEmployeeDOJDOLDOBDetails.BringToFront()
        Else
            frmEmployeeDOJDOLDOBDetails.Show()
            frmEmployeeDOJDOLDOBDetails.BringToFront()
        End If
    End Sub


    ''' <summary>
    ''' Forms A to T, and the PF, quick link and KYC handlers further down, skip both guards. They
    ''' open even with no organisation selected and while details are still pending.
    ''' </summary>
    Private Sub FormAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormAToolStripMenuItem.Click
        If frmFormA.Visible Then
            frmFormA.BringToFront()
        Else
            frmFormA.Show()
            frmFormA.BringToFront()
        End If
    End Sub
    Private Sub FormBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormBToolStripMenuItem.Click
        If frmFormB.Visible Then
            frmFormB.BringToFront()
        Else
            frmFormB.Show()
            frmFormB.BringToFront()
        End If
    End Sub
    Private Sub FormCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormCToolStripMenuItem.Click
        If frmFormC.Visible Then
            frmFormC.BringToFront()
        Else
            frmFormC.Show()
            frmFormC.BringToFront()
        End If
    End Sub
    Private Sub FormDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormDToolStripMenuItem.Click
        If frmFormD.Visible Then
            frmFormD.BringToFront()
        Else
            frmFormD.Show()
            frmFormD.BringToFront()
        End If
    End Sub
    Private Sub FormEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormEToolStripMenuItem.Click
        If frmFormE.Visible Then
            frmFormE.BringToFront()
        Else
            frmFormE.Show()
            frmFormE.BringToFront()
        End If
    End Sub
    Private Sub FormFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormFToolStripMenuItem.Click
        If frmFormF.Visible Then
            frmFormF.BringToFront()
        Else
            frmFormF.Show()
            frmFormF.BringToFront()
        End If
    End Sub
    Private Sub FormGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormGToolStripMenuItem.Click
        If frmFormG.Visible Then
            frmFormG.BringToFront()
        Else
            frmFormG.Show()
            frmFormG.BringToFront()
        End If
    End Sub
    Private Sub FormHToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormHToolStripMenuItem.Click
        If frmFormH.Visible Then
            frmFormH.BringToFront()
        Else
            frmFormH.Show()
            frmFormH.BringToFront()
        End If
    End Sub
    Private Sub FormIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormIToolStripMenuItem.Click
        If frmFormI.Visible Then
            frmFormI.BringToFront()
        Else
            frmFormI.Show()
            frmFormI.BringToFront()
        End If
    End Sub
    Private Sub FormJToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormJToolStripMenuItem.Click
        If frmFormJ.Visible Then
            frmFormJ.BringToFront()
        Else
            frmFormJ.Show()
            frmFormJ.BringToFront()
        End If
    End Sub
    Private Sub FormKToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormKToolStripMenuItem.Click
        If frmFormK.Visible Then
            frmFormK.BringToFront()
        Else
            frmFormK.Show()
            frmFormK.BringToFront()
        End If
    End Sub
    Private Sub FormLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormLToolStripMenuItem.Click
        If frmFormL.Visible Then
            frmFormL.BringToFront()
        Else
            frmFormL.Show()
            frmFormL.BringToFront()
        End If
    End Sub
    Private Sub FormMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormMToolStripMenuItem.Click
        If frmFormM.Visible Then
            frmFormM.BringToFront()
        Else
            frmFormM.Show()
            frmFormM.BringToFront()
        End If
    End Sub
    Private Sub FormNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormNToolStripMenuItem.Click
        If frmFormN.Visible Then
            frmFormN.BringToFront()
        Else
            frmFormN.Show()
            frmFormN.BringToFront()
        End If
    End Sub
    Private Sub FormOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormOToolStripMenuItem.Click
        If frmFormO.Visible Then
            frmFormO.BringToFront()
        Else
            frmFormO.Show()
            frmFormO.BringToFront()
        End If
    End Sub
    Private Sub FormPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormPToolStripMenuItem.Click
        If frmFormP.Visible Then
            frmFormP.BringToFront()
        Else
            frmFormP.Show()
            frmFormP.BringToFront()
        End If
    End Sub
    Private Sub FormQToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormQToolStripMenuItem.Click
        If frmFormQ.Visible Then
            frmFormQ.BringToFront()
        Else
            frmFormQ.Show()
            frmFormQ.BringToFront()
        End If
    End Sub
    Private Sub FormRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormRToolStripMenuItem.Click
        If frmFormR.Visible Then
            frmFormR.BringToFront()
        Else
            frmFormR.Show()
            frmFormR.BringToFront()
        End If
    End Sub
    Private Sub FormSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormSToolStripMenuItem.Click
        If frmFormS.Visible Then
            frmFormS.BringToFront()
        Else
            frmFormS.Show()
            frmFormS.BringToFront()
        End If
    End Sub
    Private Sub FormTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormTToolStripMenuItem.Click
        If frmFormT.Visible Then
            frmFormT.BringToFront()
        Else
            frmFormT.Show()
            frmFormT.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' This uses the same show-or-raise step with no guards, so it does not depend on
    ''' intDeductorAssesseeNo.
    ''' </summary>
    Private Sub PFEReturnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PFEReturnToolStripMenuItem.Click
        If frmPFeReturn.Visible Then
            frmPFeReturn.BringToFront()
        Else
            frmPFeReturn.Show()
            frmPFeReturn.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' No organisation or pending-details check is made here either, so the links form is always
    ''' reachable from the menu.
    ''' </summary>
    Private Sub QuickLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuickLinksToolStripMenuItem.Click
        If frmCommonlinks.Visible Then
            frmCommonlinks.BringToFront()
        Else
            frmCommonlinks.Show()
            frmCommonlinks.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' This has the same two guards as the reports above, but the organisation message differs and
    ''' the cursor is reset. A permission check follows, and it must pass before the form opens.
    ''' </summary>
    Private Sub MISReportsNewToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MISReportsNewToolStripMenuItem6.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            ' The cursor is reset only on this exit path and on the denial below. The
            ' pending-details exit above leaves the cursor as it was.
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' UCase makes the match case-insensitive, so "admin" and "Admin" both count. This branch
        ' sets AccessStatus but not blnReadOnly, so blnReadOnly keeps whatever value it held
        ' before.
        If UCase(frmOrganisationIndex.strAccessUserLevel) = "ADMIN" Then
            AccessStatus = 1 'check for Admin
        Else
            ' The filter text is "Securables=" followed by the MISReports_New member converted to
            ' Int64 and then to a string. It is matched against the first table of
            ' UserPermissions, and zero matching rows means status 3.
            If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & CType(SecurableItems.MISReports_New, Int64).ToString).Length = 0 Then
                AccessStatus = 3 'No access
            Else
                ' The same Select runs a second time, and only its first row is read, so any
                ' duplicate permission rows are ignored. A True ReadWrite gives status 1 and
                ' editing rights. Anything else gives status 2 with blnReadOnly set.
                If frmOrganisationIndex.UserPermissions.Tables(0).Select("Securables=" & CType(SecurableItems.MISReports_New, Int64).ToString)(0).Item("ReadWrite") = True Then
                    AccessStatus = 1 ' Set admin level
                    blnReadOnly = False
                Else
                    AccessStatus = 2 ' Set read only level
                    blnReadOnly = True
                End If
            End If
        End If

        ' Access is refused only when AccessStatus is 3 and blnAdminLevel is False. A True
        ' blnAdminLevel lets the user through even with no permission row. Statuses 1 and 2 both
        ' pass, and only blnReadOnly records the difference between them.
        If Not blnAdminLevel And AccessStatus = 3 Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' Opening happens only after the checks, so AccessStatus and blnReadOnly already hold this
        ' user's values when the form is shown or raised.
        If frmMISReportNew.Visible Then
            frmMISReportNew.BringToFront()
        Else
            frmMISReportNew.Show()
            frmMISReportNew.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' This uses the same two guards and cursor reset as the MIS handler but has no permission
    ''' check. Any user with an organisation selected can open the challan form.
    ''' </summary>
    Private Sub Challan280ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Challan280ToolStripMenuItem6.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If


        If frmChallan280.Visible Then
            frmChallan280.BringToFront()
        Else
            frmChallan280.Show()
            frmChallan280.BringToFront()
        End If
    End Sub
    Private Sub PFKYCDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PFKYCDetails.Click
        If frmPFUAN.Visible Then
            frmPFUAN.BringToFront()
        Else
            frmPFUAN.Show()
            frmPFUAN.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' The guards match the challan handler, so the IIIB form needs an organisation selected and no
    ''' pending details, but no permission row.
    ''' </summary>
    Private Sub MAHARASHTRANewReturnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MAHARASHTRANewReturnToolStripMenuItem.Click
        If frmOrganisationIndex.blnWorkInitialised Then
            MsgBox("Please Update the Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intDeductorAssesseeNo = 0 Then
            MsgBox("Select Company / Organisation", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If

        If frmFormIIIB.Visible Then
            frmFormIIIB.BringToFront()
        Else
            frmFormIIIB.Show()
            frmFormIIIB.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' The Try covers both the guard and the Shell call, so an exception thrown while starting the
    ''' process is logged instead of propagating. No organisation check is made, because only a web
    ''' address is opened.
    ''' </summary>
    Private Sub EmployeeWiseLeaveStructureTemplateToolStripMenuItem5_Click(sender As System.Object, e As System.EventArgs) Handles EmployeeWiseLeaveStructureTemplateToolStripMenuItem5.Click
        Try
            If frmOrganisationIndex.blnWorkInitialised Then
                MsgBox("Please Update the Details.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Shell starts explorer with the address as its argument, and vbMaximizedFocus asks
            ' for a maximised, focused window. Shell does not wait for that window, so the handler
            ' returns at once.
            Shell("explorer http://products.example/Temp/EnterPrize/Employeewise%20Leave%20Template.xlt", vbMaximizedFocus)
        Catch ex As Exception
            LogError(ex.Message, "MasterDataTemplatesToolStripMenuItem1_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Saves, where the user picks, an empty workbook headed with the columns that Import Master
    ''' Data From Excel Sheet reads, in its order.
    ''' </summary>
    Private Sub MasterDataTemplatesToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles MasterDataTemplatesToolStripMenuItem1.Click
        ' This is the same pending-details guard as the other handlers. No organisation is needed,
        ' because the template holds only column headings.
        Try
            If frmOrganisationIndex.blnWorkInitialised Then
                MsgBox("Please Update the Details.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The filter limits the choice to .xls and suggests a default name. Cancelling or
            ' closing the dialog exits before any workbook is built or file is touched.
            Dim dlgSave As New SaveFileDialog With {.Filter = "Excel Workbook (*.xls)|*.xls", .FileName = "Master Data Template.xls"}
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' HSSFWorkbook is NPOI's binary .xls format, which matches the extension offered in
            ' the dialog.
            Dim wbkTemplate As New NPOI.HSSF.UserModel.HSSFWorkbook
            ' The single sheet is named "Employees", and only row 0 is created, so the saved file
            ' holds headings and no data rows.
            Dim rowHeading As NPOI.SS.UserModel.IRow = wbkTemplate.CreateSheet("Employees").CreateRow(0)
            ' Each cell index equals its index in ExcelColumns, so the template's column order
            ' follows the array exactly. For a three-entry array, the headings fill cells 0, 1 and
            ' 2. An empty array gives an empty header row.
            For intCol As Integer = 0 To frmImportFromExcell.ExcelColumns.Length - 1
                rowHeading.CreateCell(intCol).SetCellValue(frmImportFromExcell.ExcelColumns(intCol))
            Next
            ' FileMode.Create replaces any existing file of the chosen name. The Using block
            ' closes the stream even if Write throws, before the Catch below runs.
            Using stmFile As New IO.FileStream(dlgSave.FileName, IO.FileMode.Create)
                wbkTemplate.Write(stmFile)
            End Using
        Catch ex As Exception
            ' Any failure in the dialog, the workbook or the file write ends up here and is logged
            ' with this method's name. Nothing is rethrown, so the menu stays usable.
            LogError(ex.Message, "MasterDataTemplatesToolStripMenuItem1_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' This is the same guard-free show-or-raise step as the older PF return item above, but it
    ''' applies to the new form.
    ''' </summary>
    Private Sub PFEReturnNew_Click(sender As System.Object, e As System.EventArgs) Handles PFEReturnNew.Click
        If frmPFEReturnNew.Visible Then
            frmPFEReturnNew.BringToFront()
        Else
            frmPFEReturnNew.Show()
            frmPFEReturnNew.BringToFront()
        End If
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
    End Sub

    ''' <summary>
    ''' The bulk file form opens without the organisation or pending-details guards, like the other
    ''' PF items in this region.
    ''' </summary>
    Private Sub PFBulkFileCreation_Click(sender As System.Object, e As System.EventArgs) Handles PFBulkFileCreation.Click
        If frmPFFileCreation.Visible Then
            frmPFFileCreation.BringToFront()
        Else
            frmPFFileCreation.Show()
            frmPFFileCreation.BringToFront()
        End If
    End Sub

#End Region
End Class
