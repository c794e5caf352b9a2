' Prints and manages the grids of a management-report form. The print handler builds a Spread
' header from the organisation form's fields, the prompted report heading and the tree node's
' position and Tag. It attaches that header and a timestamp footer to the active sheet of the
' first visible of five grids, applies the form's margin, orientation, page and paper choices, and
' opens a preview with a print dialog. Menu handlers hide or show columns on the focused grid, and
' preview reuses the print path. The result grid's filter event rewrites the heading and renumbers
' row headers through the form-level strFilterStrings and intRowFilterResult, and the year and
' period lists re-run the tree selection handler; most handlers log errors through LogError and
' then stop.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win
Imports FarPoint.Win.Spread

Partial Public Class frmMISReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Settings applied here (print flags, row 0 visibility, margins, header) are written onto the
    ''' live active sheet and stay on it after the preview closes. The next print call, or another
    ''' report shown in the same grid, starts from those values.
    ''' </summary>
    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        Dim strHeader As String, strFooter As String
        Dim ss As sheetview, sp As FpSpread
        Me.Cursor = Cursors.WaitCursor
        ss = New sheetview
        Dim ReportHeading As String
        ' InputBox returns an empty string when the user cancels, so printing goes on with a blank
        ' heading line rather than stopping.
        ReportHeading = InputBox("Do you want to change Report Heading", "Report Heading", Me.lblReportHeading.Text)

        ' Only nodes under the first top-level node get the tag-specific headers. A top-level node
        ' has no Parent, so it gets the general header below.
        If Me.TreeView1.SelectedNode.Parent IsNot Nothing AndAlso Me.TreeView1.SelectedNode.Parent.Index = 0 Then
            ' Both tests are always evaluated because the code uses And. A group name that is
            ' blank, or that equals "ORGANISATION INDEX" in any letter case, sends these nodes to
            ' the Else branch at the second Select.
            If Trim(frmOrganisationIndex.lblGroupName.Text) <> "" And UCase(frmOrganisationIndex.lblGroupName.Text) <> UCase("ORGANISATION INDEX") Then
                ' Tag is compared as a number against the listed cases. Any Tag not listed,
                ' including Nothing, falls to Case Else.
                Select Case Me.TreeView1.SelectedNode.Tag
                    Case 18, 23, 24, 25
                        ' The /fz, /fb and /c parts are Spread header formatting codes for font
                        ' size, bold and centring. Only this branch puts
                        ' frmOrganisationIndex.txtFirstName on the second line; every other header
                        ' uses lblDeductorName there.
                        strHeader = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1/c" & frmOrganisationIndex.lblGroupName.Text & _
                                  "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1" & frmOrganisationIndex.txtFirstName.Text & "/n/c" & _
                                  frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & _
                                  Space(1) & frmOrganisationIndex.txtAddress3.Text & _
                                  "/n/c" & frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text & "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1" & ReportHeading & _
                                  "/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb0"
                        ' The header is assembled with /n markers and then turned into CR-LF pairs
                        ' in one pass, so the text appended after this point uses vbCrLf directly.
                        strHeader = Replace(strHeader, "/n", vbCrLf)
                    Case 30, 31
                        ' The choice between the two registers uses the node's Index, not its Tag.
                        ' A node at position 30 gets the Form X heading, and every other node
                        ' tagged 30 or 31 gets the Form IV heading.
                        If Me.TreeView1.SelectedNode.Index = 30 Then
                            strHeader = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1/cREGISTER OF PAYMENT OF WAGES" & "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1( FORM X )" & "/fz" & Chr(34) & "10" & Chr(34) & "/n/c[See Rule 26(1)" & _
                            " of Minimum Wages (Central) Rules ,1950 ]/fz" & Chr(34) & "10" & Chr(34) & "/n/cPayment of Wages for the Month of " & Me.cboSalaryMonth.Text & " - " & frmOrganisationIndex.cboFinancialYear.Text & "/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb0"
                            strHeader = Replace(strHeader, "/n", vbCrLf)
                            ' The establishment name and address lines come after the /n
                            ' replacement, so they carry no centring code and print without the /c
                            ' that the lines above them use.
                            strHeader = strHeader + vbCrLf + "/fz" & Chr(34) & "9" & Chr(34) & "/fb1NAME OF THE ESTABLISHMENT / FACTORY" & " - " & Me.lblDeductorName.Text
                            strHeader = strHeader + vbCrLf + frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & frmOrganisationIndex.txtAddress3.Text
                            strHeader = strHeader + vbCrLf + frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & " - " & frmOrganisationIndex.txtPIN.Text

                        Else
                            strHeader = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1/cREGISTER OF PAYMENT OF WAGES" & "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1( WITH EMPLOYEES STATE INSURANCE COLUMN )" & "/fz" & Chr(34) & "10" & Chr(34) & "/n/cForm IV" & _
                            " Revised Under Delhi Payment of wages rule 1971 /fz" & Chr(34) & "10" & Chr(34) & "/n/cFor The Month of " & Me.cboSalaryMonth.Text & " - " & frmOrganisationIndex.cboFinancialYear.Text & "/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb0"
                            strHeader = Replace(strHeader, "/n", vbCrLf)
                            strHeader = strHeader + vbCrLf + "/fz" & Chr(34) & "9" & Chr(34) & "/fb1NAME OF THE ESTABLISHMENT / FACTORY" & " - " & Me.lblDeductorName.Text
                            strHeader = strHeader + vbCrLf + frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & frmOrganisationIndex.txtAddress3.Text
                            strHeader = strHeader + vbCrLf + frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & " - " & frmOrganisationIndex.txtPIN.Text
                        End If

                    Case Else
                        strHeader = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1/c" & frmOrganisationIndex.lblGroupName.Text & _
                                  "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1" & lblDeductorName.Text & "/n/c" & _
                                  frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & _
                                  Space(1) & frmOrganisationIndex.txtAddress3.Text & _
                                  "/n/c" & frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text & "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1" & ReportHeading & _
                                  "/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb0"
                        strHeader = Replace(strHeader, "/n", vbCrLf)
                End Select
            Else
                ' This Select gives tags 18, 23, 24 and 25 the same text as Case Else.
                Select Case Me.TreeView1.SelectedNode.Tag
                    Case 18, 23, 24, 25
                        strHeader = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1/c" & frmOrganisationIndex.lblGroupName.Text & _
                                  "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1" & lblDeductorName.Text & "/n/c" & _
                                  frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & _
                                  Space(1) & frmOrganisationIndex.txtAddress3.Text & _
                                  "/n/c" & frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text & "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1" & ReportHeading & _
                                  "/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb0"
                        strHeader = Replace(strHeader, "/n", vbCrLf)
                    ' Tags 30 and 31 reach the register headings here, as in the branch above.
                    Case 30, 31
                        If Me.TreeView1.SelectedNode.Index = 30 Then
                            strHeader = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1/cREGISTER OF PAYMENT OF WAGES" & "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1( FORM X )" & "/fz" & Chr(34) & "10" & Chr(34) & "/n/c[See Rule 26(1)" & _
                            " of Minimum Wages (Central) Rules ,1950 ]/fz" & Chr(34) & "10" & Chr(34) & "/n/cPayment of Wages for the Month of " & Me.cboSalaryMonth.Text & " - " & frmOrganisationIndex.cboFinancialYear.Text & "/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb0"
                            strHeader = Replace(strHeader, "/n", vbCrLf)
                            strHeader = strHeader + vbCrLf + "/fz" & Chr(34) & "9" & Chr(34) & "/fb1NAME OF THE ESTABLISHMENT / FACTORY" & " - " & Me.lblDeductorName.Text
                            strHeader = strHeader + vbCrLf + frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & frmOrganisationIndex.txtAddress3.Text
                            strHeader = strHeader + vbCrLf + frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & " - " & frmOrganisationIndex.txtPIN.Text
                        Else
                            strHeader = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1/cREGISTER OF PAYMENT OF WAGES" & "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1( WITH EMPLOYEES STATE INSURANCE COLUMN )" & "/fz" & Chr(34) & "10" & Chr(34) & "/n/cForm IV" & _
                            " Revised Under Delhi Payment of wages rule 1971 /fz" & Chr(34) & "10" & Chr(34) & "/n/cFor The Month of " & Me.cboSalaryMonth.Text & " - " & frmOrganisationIndex.cboFinancialYear.Text & "/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb0"
                            strHeader = Replace(strHeader, "/n", vbCrLf)
                            strHeader = strHeader + vbCrLf + "/fz" & Chr(34) & "9" & Chr(34) & "/fb1NAME OF THE ESTABLISHMENT / FACTORY" & " - " & Me.lblDeductorName.Text
                            strHeader = strHeader + vbCrLf + frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & frmOrganisationIndex.txtAddress3.Text
                            strHeader = strHeader + vbCrLf + frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & " - " & frmOrganisationIndex.txtPIN.Text

                        End If
                    Case Else
                        strHeader = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1/c" & frmOrganisationIndex.lblGroupName.Text & _
                                  "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1" & lblDeductorName.Text & "/n/c" & _
                                  frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & _
                                  Space(1) & frmOrganisationIndex.txtAddress3.Text & _
                                  "/n/c" & frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text & "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1" & ReportHeading & _
                                  "/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb0"
                        strHeader = Replace(strHeader, "/n", vbCrLf)
                End Select
            End If
        Else
            ' This header is used for top-level nodes and for nodes under any top-level node other
            ' than the first. When the group name is blank, the one at 109 leaves the group line
            ' out and moves the deductor name up to the large bold top line.
            If Trim(frmOrganisationIndex.lblGroupName.Text) <> "" Then
                strHeader = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1/c" & frmOrganisationIndex.lblGroupName.Text & _
                          "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1" & lblDeductorName.Text & "/n/c" & _
                          frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & _
                          Space(1) & frmOrganisationIndex.txtAddress3.Text & _
                          "/n/c" & frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text & "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1" & ReportHeading & _
                          "/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb0"
                strHeader = Replace(strHeader, "/n", vbCrLf)
            Else
                strHeader = "/fz" & Chr(34) & "14" & Chr(34) & "/fb1/c" & lblDeductorName.Text & _
                          "/n/c" & frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & _
                          Space(1) & frmOrganisationIndex.txtAddress3.Text & _
                          "/n/c" & frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text & "/n/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb1" & ReportHeading & _
                          "/fz" & Chr(34) & "11" & Chr(34) & "/n/c/fb0"
                strHeader = Replace(strHeader, "/n", vbCrLf)
            End If
        End If

        ' The footer holds the current local date and time, as formatted by the machine's culture,
        ' then a blank line and the application name.
        strFooter = "Generated On:" & Date.Now.ToString & vbCrLf & vbCrLf & "TaxPro EnterPrize"

        ' The grids are checked in a fixed order and the first visible one is printed. If two are
        ' visible, the later ones in this list are ignored.
        If sprTransactionDetails.Visible = True Then
            sp = sprTransactionDetails
        ElseIf sprDeductee.Visible = True Then
            sp = sprDeductee
        ElseIf sprResult.Visible = True Then
            sp = sprResult
        ElseIf sprSalaryIncrementDetails.Visible = True Then
            sp = sprSalaryIncrementDetails
        ElseIf sprOtherClient.Visible = True Then
            sp = sprOtherClient
        End If
        ' When no grid is visible, sp stays Nothing and the jump skips printing but still restores
        ' the cursor.
        If sp Is Nothing Then GoTo L0

        ' A salary-increment grid with hidden column headers prints as a plain form: no headers,
        ' no grid lines, centred horizontally. Row 0 is hidden unless the node's Tag is 13.
        If sp.Name = "sprSalaryIncrementDetails" And sprSalaryIncrementDetails_Sheet1.ColumnHeader.Visible = False Then
            If Me.TreeView1.SelectedNode.Tag <> 13 Then
                sp.ActiveSheet.Rows(0).Visible = False
            End If
            sp.ActiveSheet.PrintInfo.ShowColumnHeaders = False
            sp.ActiveSheet.PrintInfo.ShowRowHeaders = False
            sp.ActiveSheet.PrintInfo.ShowGrid = False
            sp.ActiveSheet.PrintInfo.Centering = Spread.Centering.Horizontal
        Else
            ' Every other case makes row 0 visible again and turns headers and grid lines back on.
            ' This undoes what the branch above left on the sheet during an earlier print.
            sp.ActiveSheet.Rows(0).Visible = True
            sp.ActiveSheet.PrintInfo.ShowColumnHeaders = True
            sp.ActiveSheet.PrintInfo.ShowRowHeaders = True
            sp.ActiveSheet.PrintInfo.ShowGrid = True
        End If

        ' ss now refers to the grid's own active sheet, so the PrintInfo changes below alter that
        ' sheet directly.
        ss = sp.ActiveSheet
        With ss
            .PrintInfo.ShowShadows = False
            .PrintInfo.Header = strHeader
            .PrintInfo.Footer = strFooter
            .PrintInfo.ShowBorder = True
            .PrintInfo.UseMax = True
            ' The margin text is read with Val, so non-numeric text gives 0 and "12abc" gives 12.
            ' The value is scaled by 5.67 (for example 10 becomes 56.7) before Spread receives it.
            .PrintInfo.Margin.Left = Val(txtLeftMargin.Text) * 5.67
            .PrintInfo.Margin.Top = Val(txtTopMargin.Text) * 5.67
            ' If neither orientation option is checked, the sheet keeps whatever orientation it
            ' already had.
            If Me.optPotrate.Checked = True Then
                .PrintInfo.Orientation = Spread.PrintOrientation.Portrait
            ElseIf Me.optLandScape.Checked = True Then
                .PrintInfo.Orientation = Spread.PrintOrientation.Landscape
            End If
            ' With auto setting on, only UseSmartPrint is set. Page range and paper size are then
            ' left as they were on the sheet.
            If chkUseAutoSetting.Checked = False Then
                If optPageRange.Checked = True Then
                    .PrintInfo.PrintType = Spread.PrintType.PageRange
                    ' The page bounds also go through Val, so blank boxes give 0 for both
                    ' PageStart and PageEnd.
                    .PrintInfo.PageStart = Val(txtPageFrom.Text)
                    .PrintInfo.PageEnd = Val(txtPageTo.Text)
                Else
                    .PrintInfo.PrintType = Spread.PrintType.All
                End If
                Dim size(3) As String
                ' Only the first "|"-separated part of the combo text is used, trimmed, as the
                ' paper name. Width and height come from the two text boxes, not from the combo
                ' text.
                size = Split(cboPaperSize1.Text, "|")
                If cboPaperSize1.SelectedIndex <> -1 Then
                    .PrintInfo.PaperSize = New System.Drawing.Printing.PaperSize(size(0).ToString.Trim, Val(txtPaperWidth.Text), Val(txtPaperHeight.Text))
                Else
                    ' With no paper size selected, the fixed size is A4 in hundredths of an inch
                    ' (8.27 by 11.69 inches).
                    .PrintInfo.PaperSize = New System.Drawing.Printing.PaperSize(PaperKind.A4, 827, 1169)
                End If
            Else
                .PrintInfo.UseSmartPrint = True
            End If
            .PrintInfo.JobName = "TaxPro EnterPrize"
            ' Preview plus ShowPrintDialog make PrintSheet open a preview first, so nothing is
            ' sent to the printer without the user confirming.
            .PrintInfo.Preview = True
            .PrintInfo.ShowPrintDialog = True
            sp.PrintSheet(sp.ActiveSheetIndex)
        End With
' This label is the single exit path for the normal run, the no-grid case and the error path, so
' the wait cursor is always reset.
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
' Any runtime error in building or printing is logged and shown through LogError, and control then
' resumes at L0.
L1:
        LogError(Err.Description, "frmMISReport - btnPrint_Click", True)
        Resume L0
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides the column holding the active cell on the grid that currently has focus. When focus is
    ''' on any other control, nothing happens.
    ''' </summary>
    Private Sub HideColumnToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HideColumnToolStripMenuItem.Click
        On Error GoTo L5
        Dim i As Integer

        ' If ActiveControl is Nothing, reading Name raises an error, and the handler logs it and
        ' exits.
        Select Case Me.ActiveControl.Name
            Case "sprTransactionDetails"
                i = sprTransactionDetails_Sheet1.ActiveColumnIndex
                sprTransactionDetails_Sheet1.Columns(i).Visible = False

            Case "sprDeductee"
                i = sprDeductee_Sheet1.ActiveColumnIndex
                sprDeductee_Sheet1.Columns(i).Visible = False

            Case "sprSalaryIncrementDetails"
                i = sprSalaryIncrementDetails_Sheet1.ActiveColumnIndex
                sprSalaryIncrementDetails_Sheet1.Columns(i).Visible = False

            Case "sprOtherClient"
                i = sprOtherClient_Sheet1.ActiveColumnIndex
                sprOtherClient_Sheet1.Columns(i).Visible = False

            Case "sprResult"
                i = sprResult_Sheet1.ActiveColumnIndex
                sprResult_Sheet1.Columns(i).Visible = False
        End Select
L4:
        Exit Sub
L5:
        LogError(Err.Description, "frmMISReport - HideColumnToolStripMenuItem_Click", True)
        Resume L4
    End Sub

    ''' <summary>
    ''' Reveals hidden columns on the focused grid. Four grids show every column, while the result
    ''' grid keeps its own visibility rules.
    ''' </summary>
    Private Sub ShowHiddenColumnToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowHiddenColumnToolStripMenuItem.Click
        On Error GoTo L5
        Dim i As Integer

        Select Case Me.ActiveControl.Name
            Case "sprResult"
                For i = 0 To sprResult_Sheet1.ColumnCount - 1
                    Select Case i
                        ' On the result grid, column 1 is shown only when the selected tree node
                        ' is at position 8 or 9, and column 21 always stays hidden, even after a
                        ' show-all.
                        Case 1
                            If Me.TreeView1.SelectedNode.Index = 8 Or Me.TreeView1.SelectedNode.Index = 9 Then
                                sprResult_Sheet1.Columns(i).Visible = True
                            Else
                                sprResult_Sheet1.Columns(i).Visible = False
                            End If
                        Case 21
                            sprResult_Sheet1.Columns(i).Visible = False
                        Case Else
                            sprResult_Sheet1.Columns(i).Visible = True
                    End Select
                Next

            Case "sprDeductee"
                For i = 0 To sprDeductee_Sheet1.ColumnCount - 1
                    sprDeductee_Sheet1.Columns(i).Visible = True
                Next

            Case "sprTransactionDetails"
                For i = 0 To sprTransactionDetails_Sheet1.ColumnCount - 1
                    sprTransactionDetails_Sheet1.Columns(i).Visible = True
                Next

            Case "sprSalaryIncrementDetails"
                For i = 0 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 1
                    sprSalaryIncrementDetails_Sheet1.Columns(i).Visible = True
                Next

            Case "sprOtherClient"
                For i = 0 To sprOtherClient_Sheet1.ColumnCount - 1
                    sprOtherClient_Sheet1.Columns(i).Visible = True
                Next
        End Select
L4:
        Exit Sub
L5:
        LogError(Err.Description, "frmMISReport - ShowHiddenColumnToolStripMenuItem_Click", True)
        Resume L4
    End Sub

    ''' <summary>
    ''' Preview is the full print path, so it also prompts for the heading and applies every print
    ''' setting. Errors inside btnPrint_Click are handled there, not here.
    ''' </summary>
    Private Sub PreviewSheetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PreviewSheetToolStripMenuItem.Click
        On Error GoTo L1
        Call btnPrint_Click(sender, e)

L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmMISReport - PreviewSheetToolStripMenuItem_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Runs after a column filter on the result grid changes. It builds a report heading describing
    ''' the filter, keeps the filtered-in row indexes in intRowFilterResult, and renumbers row
    ''' headers so only filtered-in rows get consecutive numbers.
    ''' </summary>
    Private Sub sprResult_AutoFilteredColumn(sender As Object, e As FarPoint.Win.Spread.AutoFilteredColumnEventArgs) Handles sprResult.AutoFilteredColumn
        On Error GoTo L1
        Dim j As Long, i As Long, k As Long
        Dim IntFilteredRows() As Integer, blnFound As Boolean

        ' strFilterStrings is form-level state and is rebuilt from scratch on every filter. Only
        ' the latest filtered column appears in the heading, even when several columns are
        ' filtered.
        strFilterStrings = ""
        strFilterStrings = "List of Employees "

        ' For these special filter choices the heading is reset and the stored rows are cleared.
        ' The row headers are renumbered for the rows still filtered in.
        If e.FilterString = "(All)" Or e.FilterString = "(Blanks)" Or e.FilterString = "(NonBlanks)" Then
            Me.lblReportHeading.Text = strFilterStrings
            Erase intRowFilterResult
            i = 1
            GoTo L2
        End If

        ' Columns not listed add nothing, so the heading is only "List of Employees ". Columns 5
        ' and 6 both read "Branch". For example, filtering column 7 on "Sales" gives "List of
        ' Employees  Department : Sales", with two spaces.
        Select Case e.Column
            Case 1
                strFilterStrings = strFilterStrings & Space(1) & "Qualification : " & e.FilterString
            Case 5
                strFilterStrings = strFilterStrings & Space(1) & "Branch : " & e.FilterString
            Case 6
                strFilterStrings = strFilterStrings & Space(1) & "Branch : " & e.FilterString
            Case 7
                strFilterStrings = strFilterStrings & Space(1) & "Department : " & e.FilterString
            Case 8
                strFilterStrings = strFilterStrings & Space(1) & "Designation : " & e.FilterString
            Case 9
                strFilterStrings = strFilterStrings & Space(1) & "Level : " & e.FilterString
            Case 14
                strFilterStrings = strFilterStrings & Space(1) & "Residential Area : " & e.FilterString
            Case 15
                ' This case adds no Space(1), so the result is "List of Employees City : "
                ' followed by the value, with one space.
                strFilterStrings = strFilterStrings & "City : " & e.FilterString
            Case 16
                strFilterStrings = strFilterStrings & Space(1) & "District : " & e.FilterString
            Case 17
                strFilterStrings = strFilterStrings & Space(1) & "State : " & e.FilterString
        End Select

        Me.lblReportHeading.Text = strFilterStrings

        j = 0
        i = 1
        Erase intRowFilterResult
        ' The stored copy is taken only on this path. The (All), (Blanks) and (NonBlanks) path
        ' leaves intRowFilterResult erased.
        intRowFilterResult = e.Sheet.RowFilter.GetIntersectedFilteredInRows
L2:
        IntFilteredRows = e.Sheet.RowFilter.GetIntersectedFilteredInRows
        ' With no column filtered any more, the list is Nothing and every row is filtered in.
        If IntFilteredRows Is Nothing Then IntFilteredRows = Enumerable.Range(0, sprResult_Sheet1.NonEmptyRowCount).ToArray()

        ' Each non-empty row is looked up by a linear scan of the filtered-in list. blnFound ends
        ' True when the row is absent from the list and False when it is present.
        For k = 0 To sprResult_Sheet1.NonEmptyRowCount - 1
            blnFound = True
            For j = 0 To IntFilteredRows.Length - 1
                If k = IntFilteredRows(j) Then
                    blnFound = False
                    Exit For
                End If
            Next j
            ' Filtered-in rows get row header numbers counting up from 1 and Tag "1". For example,
            ' with filtered-in rows {0, 2, 5}, rows 0, 2 and 5 read 1, 2, 3, and rows 1, 3 and 4
            ' get Tag "0".
            If Not blnFound Then
                sprResult_Sheet1.RowHeader.Cells(k, 0).Text = CStr(i)
                sprResult_Sheet1.RowHeader.Cells(k, 0).Tag = "1"
                i = i + 1
            Else
                ' Filtered-out rows keep whatever header text they had before and are marked only
                ' by Tag "0".
                sprResult_Sheet1.RowHeader.Cells(k, 0).Tag = "0"
            End If
        Next
L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmMISReport - sprResult_AutoFilteredColumn", True)
        Resume L0
    End Sub

    Private Sub cboDeducteeList_ClickEvent(sender As System.Object, e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Reloads the current report for the newly chosen year by calling the tree's selection handler
    ''' directly, with Nothing in place of event data.
    ''' </summary>
    Private Sub cboTransactionFY_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboTransactionFY.SelectedIndexChanged
        On Error GoTo L1
        ' A cleared selection, or no selected tree node, stops the reload before the handler is
        ' called.
        If Me.cboTransactionFY.SelectedIndex = -1 Or Me.TreeView1.SelectedNode Is Nothing Then Exit Sub
        Call TreeView1_AfterSelect(TreeView1, Nothing)
L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmMISReport - cboTransactionFY_SelectedIndexChanged", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Reloads the current report for the chosen period through the tree's selection handler. Only
    ''' a cleared period list stops it; the selected tree node is not checked here.
    ''' </summary>
    Private Sub cboPeriod_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPeriod.SelectedIndexChanged
        On Error GoTo L1
        If Me.cboPeriod.SelectedIndex = -1 Then Exit Sub
        Call TreeView1_AfterSelect(TreeView1, Nothing)
L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmMISReport - cboPeriod_SelectedIndexChanged", True)
        Resume L0
    End Sub
End Class
