' Fills a Crystal Reports nomination form from the employee, nominee, family-member and
' pension-nominee entries on this form, then shows it in a preview window. The preview button
' first checks the payroll-module flag and the trial expiry. It then puts a fresh report object in
' the shared crFormNomination field and has PopulateNominationForm copy control and grid values
' into the report's named text objects through SetCrText. Last, it applies top and left margins
' read from the registry and hands the report to the viewer. PopulateNominationForm writes into
' whatever crFormNomination holds, so it must run after that field is given a new report.
' Exceptions in either step go to Errors.LogError and are not rethrown.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports BrivoTra.RegistryAccess
Partial Public Class frmNominationForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Sets report text objects by name. Any object not set here keeps its design-time text, which
	''' is how blank dates and unused nominee slots end up empty.
	''' </summary>
	Private Sub PopulateNominationForm()
		
		' An exception stops filling at that point, but fields already set stay set, and the
		' caller still previews the partly filled report.
		Try
			Dim intRowCount As Integer
			
			' Names and other free text are upper-cased with UCase, while dates and the account
			' number are passed exactly as typed.
			SetCrText(crFormNomination, "txtName", UCase(cboEmpName.Text))
			SetCrText(crFormNomination, "txtFatherName", UCase(txtFatherName.Text))
			SetCrText(crFormNomination, "txtDOB", txtDOB.Text)
			SetCrText(crFormNomination, "txtSex", UCase(cboSex.Text))
			SetCrText(crFormNomination, "txtMaritalStatus", UCase(cboMarritalStatus.Text))
			SetCrText(crFormNomination, "txtAccountNo", txtAccountNo.Text)
			' The two address lines are joined with one space into a single report object, so the
			' object gets that space even when both lines are empty.
			SetCrText(crFormNomination, "txtPAddr", txtPAddr1.Text & " " & txtPAddr2.Text)
			SetCrText(crFormNomination, "txtTAddr", txtTAddr1.Text & " " & txtTAddr2.Text)
			SetCrText(crFormNomination, "txtJoiningDate", txtJoiningDate.Text)
			
			' The EPF nominee section is filled only when the grid has at most 11 non-empty rows,
			' matching the 11 numbered slots. With 12 or more, no nominee slot is written.
			If sprEPFNominee_Sheet1.NonEmptyRowCount <= 11 Then
				' Because of Exit For, each loop below runs at most once. A loop starting at index
				' k runs only if the grid has more than k rows, so it acts as a check that row k
				' exists. The bound here is RowCount, not NonEmptyRowCount, so blank grid rows are
				' copied too: with 5 rows and 2 filled, slots 3 to 5 get blank cell text.
				For intRowCount = 0 To sprEPFNominee_Sheet1.RowCount - 1
					SetCrText(crFormNomination, "txtNomineeName1", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtNomineeAddr1", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text))
					SetCrText(crFormNomination, "txtRelationship1", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text))
					SetCrText(crFormNomination, "txtDOB1", sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text)
					SetCrText(crFormNomination, "txtMinor1", sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text)
					Exit For
				Next 
				
				' Slot 2 reads row 1, and the same pattern repeats up to slot 11, which reads row
				' 10. The slot number is always the row index plus one.
				For intRowCount = 1 To sprEPFNominee_Sheet1.RowCount - 1
					SetCrText(crFormNomination, "txtNomineeName2", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtNomineeAddr2", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text))
					SetCrText(crFormNomination, "txtRelationship2", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text))
					SetCrText(crFormNomination, "txtDOB2", sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text)
					SetCrText(crFormNomination, "txtMinor2", sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text)
					Exit For
				Next 
				
				For intRowCount = 2 To sprEPFNominee_Sheet1.RowCount - 1
					SetCrText(crFormNomination, "txtNomineeName3", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtNomineeAddr3", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text))
					SetCrText(crFormNomination, "txtRelationship3", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text))
					SetCrText(crFormNomination, "txtDOB3", sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text)
					SetCrText(crFormNomination, "txtMinor3", sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text)
					Exit For
				Next 
				
				For intRowCount = 3 To sprEPFNominee_Sheet1.RowCount - 1
					SetCrText(crFormNomination, "txtNomineeName4", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtNomineeAddr4", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text))
					SetCrText(crFormNomination, "txtRelationship4", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text))
					SetCrText(crFormNomination, "txtDOB4", sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text)
					SetCrText(crFormNomination, "txtMinor4", sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text)
					Exit For
				Next 
				
				For intRowCount = 4 To sprEPFNominee_Sheet1.RowCount - 1
					SetCrText(crFormNomination, "txtNomineeName5", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtNomineeAdrr5", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text))
					SetCrText(crFormNomination, "txtRelationship5", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text))
					SetCrText(crFormNomination, "txtDOB5", sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text)
					SetCrText(crFormNomination, "txtMinor5", sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text)
					Exit For
				Next 
				
				For intRowCount = 5 To sprEPFNominee_Sheet1.RowCount - 1
					SetCrText(crFormNomination, "txtNomineeName6", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtNomineeAddr6", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text))
					SetCrText(crFormNomination, "txtRelationship6", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text))
					SetCrText(crFormNomination, "txtDOB6", sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text)
					SetCrText(crFormNomination, "txtMinor6", sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text)
					Exit For
				Next 
				
				For intRowCount = 6 To sprEPFNominee_Sheet1.RowCount - 1
					SetCrText(crFormNomination, "txtNomineeName7", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtNomineeAddr7", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text))
					SetCrText(crFormNomination, "txtRelationship7", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text))
					SetCrText(crFormNomination, "txtDOB7", sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text)
					SetCrText(crFormNomination, "txtMinor7", sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text)
					Exit For
				Next 
				
				For intRowCount = 7 To sprEPFNominee_Sheet1.RowCount - 1
					SetCrText(crFormNomination, "txtNomineeName8", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtNomineeAddr8", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text))
					SetCrText(crFormNomination, "txtRelationship8", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text))
					SetCrText(crFormNomination, "txtDOB8", sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text)
					SetCrText(crFormNomination, "txtMinor8", sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text)
					Exit For
				Next 
				
				For intRowCount = 8 To sprEPFNominee_Sheet1.RowCount - 1
					SetCrText(crFormNomination, "txtNomineeName9", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtNomineeAddr9", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text))
					SetCrText(crFormNomination, "txtRelationship9", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text))
					SetCrText(crFormNomination, "txtDOB9", sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text)
					SetCrText(crFormNomination, "txtMinor9", sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text)
					Exit For
				Next 
				
				For intRowCount = 9 To sprEPFNominee_Sheet1.RowCount - 1
					SetCrText(crFormNomination, "txtNomineeName10", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtNomineeAddr10", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text))
					SetCrText(crFormNomination, "txtRelationship10", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text))
					SetCrText(crFormNomination, "txtDOB10", sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text)
					SetCrText(crFormNomination, "txtMinor10", sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text)
					Exit For
				Next 
				
				' Last slot. No row at index 11 or beyond is ever printed.
				For intRowCount = 10 To sprEPFNominee_Sheet1.RowCount - 1
					SetCrText(crFormNomination, "txtNomineeName11", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtNomineeAddr11", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 1).Text))
					SetCrText(crFormNomination, "txtRelationship11", UCase(sprEPFNominee_Sheet1.Cells(intRowCount, 2).Text))
					SetCrText(crFormNomination, "txtDOB11", sprEPFNominee_Sheet1.Cells(intRowCount, 3).Text)
					SetCrText(crFormNomination, "txtMinor11", sprEPFNominee_Sheet1.Cells(intRowCount, 4).Text)
					Exit For
				Next 
			End If
			
			' The family-member and pension-nominee sections each have three slots. With four or
			' more non-empty rows, the whole section is left unfilled.
			If sprEPSFamilyMember_Sheet1.NonEmptyRowCount <= 3 Then
				' These loops are bounded by NonEmptyRowCount, so a slot is filled only when its
				' row index is below that count. With 2 family rows, the loops starting at 0 and 1
				' run once each, and the loop starting at 2 has an empty range, leaving slot 3
				' unset. Rows are read by position, so a filled row below a blank one is reached
				' only if its index is under the count.
				For intRowCount = 0 To sprEPSFamilyMember_Sheet1.NonEmptyRowCount - 1
					' The serial number is the row index plus one. It is passed as an Integer and
					' converted to text under Option Strict Off.
					SetCrText(crFormNomination, "txtSrNo1", intRowCount + 1)
					SetCrText(crFormNomination, "txtFamilyMemberName1", UCase(sprEPSFamilyMember_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtAddr1", sprEPSFamilyMember_Sheet1.Cells(intRowCount, 1).Text)
					SetCrText(crFormNomination, "txtFamilyMemDOB1", sprEPSFamilyMember_Sheet1.Cells(intRowCount, 2).Text)
					SetCrText(crFormNomination, "txtFamilyMemRelationship1", sprEPSFamilyMember_Sheet1.Cells(intRowCount, 3).Text)
					Exit For
				Next 
				
				For intRowCount = 1 To sprEPSFamilyMember_Sheet1.NonEmptyRowCount - 1
					SetCrText(crFormNomination, "txtSrNo2", intRowCount + 1)
					SetCrText(crFormNomination, "txtFamilyMemberName2", UCase(sprEPSFamilyMember_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtAddr2", sprEPSFamilyMember_Sheet1.Cells(intRowCount, 1).Text)
					SetCrText(crFormNomination, "txtFamilyMemDOB2", sprEPSFamilyMember_Sheet1.Cells(intRowCount, 2).Text)
					SetCrText(crFormNomination, "txtFamilyMemRelationship2", sprEPSFamilyMember_Sheet1.Cells(intRowCount, 3).Text)
					Exit For
				Next 
				
				For intRowCount = 2 To sprEPSFamilyMember_Sheet1.NonEmptyRowCount - 1
					SetCrText(crFormNomination, "txtSrNo3", intRowCount + 1)
					SetCrText(crFormNomination, "txtFamilyMemberName3", UCase(sprEPSFamilyMember_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtAddr3", sprEPSFamilyMember_Sheet1.Cells(intRowCount, 1).Text)
					SetCrText(crFormNomination, "txtFamilyMemDOB3", sprEPSFamilyMember_Sheet1.Cells(intRowCount, 2).Text)
					SetCrText(crFormNomination, "txtFamilyMemRelationship3", sprEPSFamilyMember_Sheet1.Cells(intRowCount, 3).Text)
					Exit For
				Next 
			End If
			
			' Pension nominees follow the same three-slot scheme, copying name, date of birth and
			' relationship from columns 0 to 2.
			If sprMonthlyPensionNominee_Sheet1.NonEmptyRowCount <= 3 Then
				For intRowCount = 0 To sprMonthlyPensionNominee_Sheet1.NonEmptyRowCount - 1
					SetCrText(crFormNomination, "txtMonthlyNominee1", UCase(sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtMonthlyNomineeDOB1", sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 1).Text)
					SetCrText(crFormNomination, "txtMonthlyNomineeRelationship1", UCase(sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 2).Text))
					Exit For
				Next 
				
				For intRowCount = 1 To sprMonthlyPensionNominee_Sheet1.NonEmptyRowCount - 1
					SetCrText(crFormNomination, "txtMonthlyNominee2", UCase(sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtMonthlyNomineeDOB2", sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 1).Text)
					SetCrText(crFormNomination, "txtMonthlyNomineeRelationship2", UCase(sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 2).Text))
					Exit For
				Next 
				
				For intRowCount = 2 To sprMonthlyPensionNominee_Sheet1.NonEmptyRowCount - 1
					SetCrText(crFormNomination, "txtMonthlyNominee3", UCase(sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 0).Text))
					SetCrText(crFormNomination, "txtMonthlyNomineeDOB3", sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 1).Text)
					SetCrText(crFormNomination, "txtMonthlyNomineeRelationship3", UCase(sprMonthlyPensionNominee_Sheet1.Cells(intRowCount, 2).Text))
					Exit For
				Next 
			End If
			
			' A masked date box showing only its separators was left blank, so the report's date
			' object is not overwritten.
			If mskEPSDate.Text <> "  /  /" Then
				SetCrText(crFormNomination, "txtDate1", mskEPSDate.Text)
			End If
			SetCrText(crFormNomination, "txtEmployeename", UCase(txtVerificationEmployerName.Text))
			SetCrText(crFormNomination, "txtPlace", UCase(txtVerificationPlace.Text))
			If mskVerificationDate.Text <> "  /  /" Then
				SetCrText(crFormNomination, "txtDate2", mskVerificationDate.Text)
			End If
			SetCrText(crFormNomination, "txtDesignation", txtEmployerDesignation.Text)
			
			' The establishment's two address lines go into separate report objects, unlike the
			' employee addresses above, which are joined.
			SetCrText(crFormNomination, "txtFactoryName", UCase(txtFactoryName.Text))
			SetCrText(crFormNomination, "txtFactoryAddr1", txtEstTAddr1.Text)
			SetCrText(crFormNomination, "txtFactoryAddr2", txtEsttAddr2.Text)
			
		Catch excp As Exception
			Errors.LogError(excp.Message, "PopulateNominationForm", True)
		End Try
	End Sub
	
	''' <summary>
	''' Only saves; the report is rebuilt separately on each preview.
	''' </summary>
	Private Sub btnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSave.Click
		SaveEmployeeBasicDetails()
		
	End Sub
	
	Private Sub btnPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.Click
		Try
			' The wait cursor is reset in Finally, which also runs when the trial check below
			' leaves through Exit Sub.
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			
			' Preview is refused only when the payroll module is off and the trial has expired. If
			' either condition is false, the report is built. And evaluates both operands.
			If blnPayRollModule = False And TrialVersionExpired = True Then
				MsgBox("Trial Version of Payroll Module is expired." & "COntact Harbor Ledger Softworks Pvt.ltd.", MsgBoxStyle.Information)
				Exit Sub
			End If
			
			' Each click opens its own preview window.
			Dim frmPreview As New frmRepPreview
			Dim a_marginOptions As PageMargins
			
			' A new report instance is made on every preview. Values from an earlier employee
			' therefore cannot linger in slots this run leaves unset, such as nominee slots beyond
			' the current row count.
			crFormNomination = Nothing
			crFormNomination = New NominationForm
			
			' Must follow the assignment above, since the fill writes into crFormNomination.
			Call PopulateNominationForm()
			frmPreview.Text = "Nomination Form Preview - " & UCase(cboEmpName.Text)
			
			' The margins are changed on a local PageMargins value and take effect only through
			' ApplyPageMargins below. Right and bottom margins stay as the report defines them.
			a_marginOptions = crFormNomination.PrintOptions.PageMargins()
			' Registry values are scaled by 56.7, the number of twips in a millimetre, so an entry
			' of 10 becomes 567 twips. Val reads only a leading number, so a value that does not
			' start with digits gives 0.
			a_marginOptions.topMargin = Val(GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "Nomination Form Top Margin")) * 56.7
			a_marginOptions.leftMargin = Val(GetKeyValue("Software\Chartered Information System\TaxPro EnterPrize", "Nomination Form Left Margin")) * 56.7
			
			crFormNomination.PrintOptions.ApplyPageMargins((a_marginOptions))
			' The viewer gets the report only after all fields and margins are set, so the preview
			' shows the filled form.
			frmPreview.crsReportViewer.ReportSource = crFormNomination
			
			frmPreview.Show()
			frmPreview.BringToFront()
			
		Catch excp As Exception
			' Exceptions from any step, including the fill's own logged errors, are logged here,
			' and the cursor is still reset.
			Errors.LogError(excp.Message, "btnPreview_Click", True)
		Finally
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End Try
	End Sub
	
End Class
