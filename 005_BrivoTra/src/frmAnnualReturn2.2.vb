' Saves one employee's annual return data from this form back to the database. It saves two
' things: a basic-information record and the twelve monthly contribution rows from the spread
' sheet. Both are held in DataSets filled elsewhere. They are written back through SqlDataAdapters
' whose commands a SqlCommandBuilder generates at save time. Each part is written only when its
' shared change flag is set. Rows are found in the DataSet by key and either edited in place or
' appended, so the adapters issue an UPDATE or an INSERT for each changed row.
Imports System.Data
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports Microsoft.Office.Interop

Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Adapter for the monthly contribution rows in dsAnuualReturn; its SelectCommand must already
    ''' be set, because the command builder derives the insert and update statements from it.
    ''' </summary>
    Dim ad As New SqlDataAdapter
    ''' <summary>
    ''' Adapter paired with dsBasicInfo, the per-employee header record; it has the same
    ''' SelectCommand requirement as the contribution adapter.
    ''' </summary>
    Dim adBasicInfo As New SqlDataAdapter
    Dim dsAnuualReturn As New DataSet
    Dim dsBasicInfo As New DataSet
    Dim dsdbf As New DataSet
    Dim dadbf As New SqlDataAdapter
    Dim dblBranchPFContributionRate As Double = 12

    ''' <summary>
    ''' Makes the form an MDI child of the main window as soon as it is constructed.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Copies the control values into the two DataSets and writes them back. A part is skipped when
    ''' its DataSet has no table yet. On any exception the error is logged, the success message is
    ''' skipped and the change flags stay set, so a later call tries the save again.
    ''' </summary>
    Private Sub SaveAnnualReturn2()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Reads the EmployeeID column of the selected combo item; with no selection the index
            ' is -1, the lookup throws, and the Catch logs it without saving anything.
            Dim igetEmployeeID As Long = cboEmployeeList.Items(cboEmployeeList.SelectedIndex)("EmployeeID")
            If blnFormChanged = True And dsBasicInfo.Tables.Count > 0 Then
                ' No row for this employee means a new record is appended and later inserted;
                ' otherwise the existing row is edited in place and later updated.
                If dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString).Length = 0 Then
                    Dim drBasicInfo As DataRow
                    drBasicInfo = dsBasicInfo.Tables(0).NewRow
                    drBasicInfo("AssesseeNo") = intDeductorAssesseeNo
                    ' The year key is the first four characters of the financial year combo's
                    ' text; the same slice fills the FY column of the contribution rows.
                    drBasicInfo("FinancialYear") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    drBasicInfo("CurrencyPeriodFrom") = Me.mskCurrencyPeriodFrom.Text
                    drBasicInfo("CurrencyPeriodTo") = Me.mskCurrncyPeriodTo.Text
                    drBasicInfo("AccountNo") = txtAccountNo.Text
                    drBasicInfo("Name") = cboEmployeeList.Text
                    drBasicInfo("FatherName") = Me.txtFatherName.Text
                    drBasicInfo("EstablishmentName") = Me.txtEstablishmentName.Text
                    drBasicInfo("EsttAddr1") = txtEsttAddr1.Text
                    drBasicInfo("EsttAddr2") = txtEsttAddr2.Text
                    drBasicInfo("StatutoryRate") = Me.txtStatutoryRate.Text
                    drBasicInfo("VoluntaryRate") = Me.txtVoluntaryRate.Text
                    drBasicInfo("LeavingDate") = Me.mskLeavingDate.Text
                    drBasicInfo("ReasonForLeaving") = Me.mskReasonForLeaving.Text
                    ' Val keeps only the leading numeric part, so "1500.50 Rs" stores 1500.5 and
                    ' an empty box stores 0 instead of raising an error.
                    drBasicInfo("TotalContribution") = Val(Me.txtCertifiedRs.Text)
                    drBasicInfo("AccNo") = Me.txtAcN.Text
                    drBasicInfo("CertifiedDate") = mskVerificationDate.Text
                    drBasicInfo("EmployeeID") = igetEmployeeID
                    dsBasicInfo.Tables(0).Rows.Add(drBasicInfo)
                Else
                    ' Each assignment re-runs the same Select, and each one returns the same row
                    ' because the filter and the key column do not change. AssesseeNo and
                    ' EmployeeID are left as they are.
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("FinancialYear") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("CurrencyPeriodFrom") = Me.mskCurrencyPeriodFrom.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("CurrencyPeriodTo") = Me.mskCurrncyPeriodTo.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("AccountNo") = txtAccountNo.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("Name") = cboEmployeeList.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("FatherName") = Me.txtFatherName.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("EstablishmentName") = Me.txtEstablishmentName.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("EsttAddr1") = txtEsttAddr1.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("EsttAddr2") = txtEsttAddr2.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("StatutoryRate") = Me.txtStatutoryRate.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("VoluntaryRate") = Me.txtVoluntaryRate.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("LeavingDate") = Me.mskLeavingDate.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("ReasonForLeaving") = Me.mskReasonForLeaving.Text.Trim()
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("TotalContribution") = Val(Me.txtCertifiedRs.Text)
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("AccNo") = Me.txtAcN.Text
                    dsBasicInfo.Tables(0).Select("EmployeeID=" & igetEmployeeID.ToString)(0).Item("CertifiedDate") = mskVerificationDate.Text
                End If
                Dim cbBasicInfo As New SqlCommandBuilder
                ' The builder attaches itself to adBasicInfo and generates the insert, update and
                ' delete commands from its SelectCommand; updates need a primary key or unique
                ' column in that result.
                Dim cbBasicInfobuilder As New SqlCommandBuilder(adBasicInfo)
                ' Writes the table named BasicInfo, while the edits above went to Tables(0), so
                ' the first table must be the one named BasicInfo.
                adBasicInfo.Update(dsBasicInfo, "BasicInfo")
            End If
            If BlnContributionChanged = True And dsAnuualReturn.Tables.Count > 0 Then
                StrSql = "Delete From [Annual Return Contribution Info] Where AssesseeNo=" & intDeductorAssesseeNo.ToString() & " And FY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And EmployeeID=" & igetEmployeeID.ToString & ""
                ' Walks the twelve sheet rows. Column 0 is the month label used as the match key.
                ' Columns 1 to 7 hold wages, EPF, EPF difference, pension fund, refund of advance,
                ' service days and remarks.
                For millRec As Integer = 0 To 11
                    ' Matches on the trimmed month text alone, so the table is expected to hold
                    ' only this employee's rows for one year.
                    If dsAnuualReturn.Tables(0).Select("ContributionMonth='" & Microsoft.VisualBasic.Trim(sprContribution_Sheet1.Cells(millRec, 0).Text) & "'").Length = 0 Then
                        Dim drAnuualReturn As DataRow
                        drAnuualReturn = dsAnuualReturn.Tables(0).NewRow
                        drAnuualReturn("AssesseeNo") = intDeductorAssesseeNo
                        drAnuualReturn("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        drAnuualReturn("ContributionMonth") = Microsoft.VisualBasic.Trim(sprContribution_Sheet1.Cells(millRec, 0).Text)
                        drAnuualReturn("AmountOfWages") = Val(sprContribution_Sheet1.Cells(millRec, 1).Text)
                        drAnuualReturn("EPF") = Val(sprContribution_Sheet1.Cells(millRec, 2).Text)
                        drAnuualReturn("EPFDiff") = Val(sprContribution_Sheet1.Cells(millRec, 3).Text)
                        drAnuualReturn("PensionFund") = Val(sprContribution_Sheet1.Cells(millRec, 4).Text)
                        drAnuualReturn("RefAdv") = Val(sprContribution_Sheet1.Cells(millRec, 5).Text)
                        drAnuualReturn("NoofServiceDays") = Val(sprContribution_Sheet1.Cells(millRec, 6).Text)
                        drAnuualReturn("Remarks") = sprContribution_Sheet1.Cells(millRec, 7).Text
                        drAnuualReturn("PFAccountNo") = Me.txtAccountNo.Text
                        ' SrNo follows the sheet position: sheet row 0 gets 1 and row 11 gets 12.
                        drAnuualReturn("SrNo") = millRec + 1
                        drAnuualReturn("EmployeeID") = igetEmployeeID
                        dsAnuualReturn.Tables(0).Rows.Add(drAnuualReturn)
                    Else
                        dsAnuualReturn.Tables(0).Select("ContributionMonth='" & Microsoft.VisualBasic.Trim(sprContribution_Sheet1.Cells(millRec, 0).Text) & "'")(0).Item("AmountOfWages") = Val(sprContribution_Sheet1.Cells(millRec, 1).Text)
                        dsAnuualReturn.Tables(0).Select("ContributionMonth='" & Microsoft.VisualBasic.Trim(sprContribution_Sheet1.Cells(millRec, 0).Text) & "'")(0).Item("EPF") = Val(sprContribution_Sheet1.Cells(millRec, 2).Text)
                        dsAnuualReturn.Tables(0).Select("ContributionMonth='" & Microsoft.VisualBasic.Trim(sprContribution_Sheet1.Cells(millRec, 0).Text) & "'")(0).Item("EPFDiff") = Val(sprContribution_Sheet1.Cells(millRec, 3).Text)
                        dsAnuualReturn.Tables(0).Select("ContributionMonth='" & Microsoft.VisualBasic.Trim(sprContribution_Sheet1.Cells(millRec, 0).Text) & "'")(0).Item("PensionFund") = Val(sprContribution_Sheet1.Cells(millRec, 4).Text)
                        dsAnuualReturn.Tables(0).Select("ContributionMonth='" & Microsoft.VisualBasic.Trim(sprContribution_Sheet1.Cells(millRec, 0).Text) & "'")(0).Item("RefAdv") = Val(sprContribution_Sheet1.Cells(millRec, 5).Text)
                        dsAnuualReturn.Tables(0).Select("ContributionMonth='" & Microsoft.VisualBasic.Trim(sprContribution_Sheet1.Cells(millRec, 0).Text) & "'")(0).Item("NoofServiceDays") = Val(sprContribution_Sheet1.Cells(millRec, 6).Text)
                        dsAnuualReturn.Tables(0).Select("ContributionMonth='" & Microsoft.VisualBasic.Trim(sprContribution_Sheet1.Cells(millRec, 0).Text) & "'")(0).Item("Remarks") = sprContribution_Sheet1.Cells(millRec, 7).Text
                        dsAnuualReturn.Tables(0).Select("ContributionMonth='" & Microsoft.VisualBasic.Trim(sprContribution_Sheet1.Cells(millRec, 0).Text) & "'")(0).Item("PFAccountNo") = Me.txtAccountNo.Text
                        ' SrNo is rewritten on existing rows as well, so it always follows the
                        ' current sheet order.
                        dsAnuualReturn.Tables(0).Select("ContributionMonth='" & Microsoft.VisualBasic.Trim(sprContribution_Sheet1.Cells(millRec, 0).Text) & "'")(0).Item("SrNo") = millRec + 1
                    End If
                Next
                Dim cbAnnualReturn As New SqlCommandBuilder
                ' Generates the insert and update commands for ad from its SelectCommand, which
                ' must identify rows by a key for updates to work.
                Dim cbAnnual = New SqlCommandBuilder(ad)
                ' Writes the table named ContributionDetails, so it must be the same table as
                ' Tables(0) edited above.
                ad.Update(dsAnuualReturn, "ContributionDetails")
            End If
            ' The flags are cleared only after both writes finished without an exception.
            blnFormChanged = False
            BlnContributionChanged = False
        Catch ex As Exception
            LogError(ex.Message, "SaveAnnualReturn2", True)
            ' Exit Sub still runs the Finally block but skips the success message below.
            Exit Sub
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closes the shared reader if an earlier query left it open; an open reader keeps its
            ' connection busy for other commands.
            If sqlReaderTPForms.IsClosed = False Then
                sqlReaderTPForms.Close()
            End If
            ' Restores the cursor set at the start, whether or not the save succeeded.
            Me.Cursor = Cursors.Default
        End Try
        ' Reached only when the Try block completed; it is shown even when neither flag was set
        ' and nothing was written.
        MsgBox("Saved Sucessfully", MsgBoxStyle.Information)
    End Sub
End Class
