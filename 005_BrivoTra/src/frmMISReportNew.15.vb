' Builds a print header for the report grid, applies the options from the print settings panel,
' and sends the active sheet to print preview. The header text comes from the ParentTag and
' ChildTag values, from fields on frmOrganisationIndex and from this form's labels.
' butPrintSetting lists the installed printers, and selecting one fills the paper sizes. Choosing
' a paper size fills the width and height boxes. cmdOk checks the page range, hides the panel and
' calls btnPrint_Click, which reads those controls. The two menu items reuse the print and
' customize handlers.
Option Explicit On
Option Strict On

Imports System.Windows.Forms

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Header strings use the Spread print header codes: /fz"n" sets the font size, /fb1 and /fb0
    ''' turn bold on and off, /c centres and /n starts a new line. Every branch below fills Header
    ''' exactly once before the shared PrintInfo setup.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        'Function for generating Header and Qulifier
        On Error GoTo L2
        Dim Header As String, Qualifier As String, strFooter As String
        ' This instance is replaced at the line that assigns the grid's ActiveSheet, so the sheet
        ' settings below apply to the grid's own sheet.
        Dim sprActtiveSheet As New FarPoint.Win.Spread.SheetView
        Cursor = Cursors.WaitCursor
        ' The current heading label is offered as the default. Cancelling the box returns an empty
        ' string, which leaves the qualifier line blank. The wage-register layouts (30, 31) never
        ' use this value.
        Qualifier = InputBox("Do you want to change Report Heading", "Report Heading", Me.lblHeading.Text)
        ' A ParentTag that cannot convert to an integer raises an error, which the L2 handler
        ' catches, so nothing prints.
        Select Case CInt(ParentTag)
            Case 0
                ' The comparison with "ORGANISATION INDEX" is case-insensitive through UCase. Only
                ' the first test trims spaces.
                If Trim(frmOrganisationIndex.lblGroupName.Text) <> "" And UCase(frmOrganisationIndex.lblGroupName.Text) <> "ORGANISATION INDEX" Then
                    Select Case CType(ChildTag, Int32)
                        ' In this branch the second line uses frmOrganisationIndex.txtFirstName
                        ' instead of lblDeductorName. That is the only difference from the
                        ' matching case at 73.
                        Case 18, 23, 24, 25
                            Header = "/fz""14""/fb1" & "/c" & _
                                    frmOrganisationIndex.lblGroupName.Text & "/n" & _
                                    "/fz""11""/n/c/fb1" & frmOrganisationIndex.txtFirstName.Text & "/n" & "/c" & _
                                     frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & _
                                     frmOrganisationIndex.txtAddress3.Text & "/n" & "/c" & _
                                     frmOrganisationIndex.txtAddress4.Text & "," & _
                                     frmOrganisationIndex.cboCity.Text & "," & _
                                     frmOrganisationIndex.cboState.Text & "/n" & _
                                     "/fz""11""/n/c/fb1" & Qualifier & "/fz""11""" & "/n" & "/c/fb0" & "/n"

                        ' 30 builds the Form X wage register and 31 builds the Form IV register
                        ' with the ESI column. Neither uses Qualifier. Both end with establishment
                        ' lines that show the PIN where other layouts show the state.
                        Case 30, 31
                            If CType(ChildTag, Int32) = 30 Then
                                Header = "/fz""14""/fb1" _
                                            & "/c" & "REGISTER OF PAYMENT OF WAGES" _
                                            & "/n" & "/fz""11""/n" & "/c/fb1" & "( FORM X )" _
                                            & "/fz""10""/n" & "/c" & "[See Rule 26(1) of Minimum Wages (Central) Rules ,1950 ]" _
                                            & "/fz""10""/n" & "/c" & "Payment of Wages for the Month of " & cboMonth.Text & " - " & frmOrganisationIndex.cboFinancialYear.Text _
                                            & "/fz""11""/n" & "/c/fb0" & "/n"
                                ' The establishment block is joined with vbNewLine rather than the
                                ' /n code, at a 9-point bold size.
                                Header = Header + vbNewLine _
                                                & "/fz""9""/fb1" & "NAME OF THE ESTABLISHMENT / FACTORY - " & lblDeductorName.Text
                                Header = Header + vbNewLine & frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & _
                                                                                            frmOrganisationIndex.txtAddress3.Text
                                Header = Header + vbNewLine & frmOrganisationIndex.txtAddress4.Text & "," & _
                                                                        frmOrganisationIndex.cboCity.Text & " - " & frmOrganisationIndex.txtPIN.Text
                            Else
                                Header = "/fz""14""/fb1" _
                                            & "/c" & "REGISTER OF PAYMENT OF WAGES" _
                                            & "/n" & "/fz""11""/n" & "/c/fb1" & "( WITH EMPLOYEES STATE INSURANCE COLUMN )" _
                                            & "/fz""10""/n" & "/c" & "Form IV Revised Under Delhi Payment of wages rule 1971 " _
                                            & "/fz""10""/n" & "/c" & "For The Month of " & cboMonth.Text & " - " & frmOrganisationIndex.cboFinancialYear.Text _
                                            & "/fz""11""/n" & "/c/fb0" & "/n"
                                Header = Header + vbNewLine _
                                                & "/fz""9""/fb1" & "NAME OF THE ESTABLISHMENT / FACTORY - " & lblDeductorName.Text
                                Header = Header + vbNewLine & frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & _
                                                                                            frmOrganisationIndex.txtAddress3.Text
                                Header = Header + vbNewLine & frmOrganisationIndex.txtAddress4.Text & "," & _
                                                                        frmOrganisationIndex.cboCity.Text & " - " & frmOrganisationIndex.txtPIN.Text
                            End If

                        ' Default layout: group name at 14pt, then the deductor name, address
                        ' lines, city, state and qualifier at 11pt.
                        Case Else
                            Header = "/fz""14""/fb1/c" & frmOrganisationIndex.lblGroupName.Text & _
                                        "/n/fz""11""/n/c/fb1" & lblDeductorName.Text & "/n/c" & _
                                        frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & _
                                        frmOrganisationIndex.txtAddress3.Text & "/n/c" & _
                                        frmOrganisationIndex.txtAddress4.Text & "," & _
                                        frmOrganisationIndex.cboCity.Text & "," & _
                                        frmOrganisationIndex.cboState.Text & "/n" & _
                                        "/fz""11""/n/c/fb1" & Qualifier & "/fz""11""" & "/n" & "/c/fb0" & "/n"
                    End Select
                Else
                    ' Reached when the group name is blank or is the "ORGANISATION INDEX"
                    ' placeholder. The cases match those at 21–70, except that 18/23/24/25 show
                    ' the deductor label.
                    Select Case CType(ChildTag, Int32)
                        Case 18, 23, 24, 25
                            Header = "/fz""14""/fb1" & "/c" & _
                                        frmOrganisationIndex.lblGroupName.Text & "/n" & _
                                        "/fz""11""/n/c/fb1" & Me.lblDeductorName.Text & "/n" & "/c" & _
                                         frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & _
                                         frmOrganisationIndex.txtAddress3.Text & "/n" & "/c" & _
                                         frmOrganisationIndex.txtAddress4.Text & "," & _
                                         frmOrganisationIndex.cboCity.Text & "," & _
                                         frmOrganisationIndex.cboState.Text & "/n" & _
                                         "/fz""11""/n/c/fb1" & Qualifier & "/fz""11""" & "/n" & "/c/fb0" & "/n"
                        Case 30, 31
                            If CType(ChildTag, Int32) = 30 Then
                                Header = "/fz""14""/fb1" _
                                            & "/c" & "REGISTER OF PAYMENT OF WAGES" _
                                            & "/n" & "/fz""11""/n" & "/c/fb1" & "( FORM X )" _
                                            & "/fz""10""/n" & "/c" & "[See Rule 26(1) of Minimum Wages (Central) Rules ,1950 ]" _
                                            & "/fz""10""/n" & "/c" & "Payment of Wages for the Month of " & cboMonth.Text & " - " & frmOrganisationIndex.cboFinancialYear.Text _
                                            & "/fz""11""/n" & "/c/fb0" & "/n"
                                Header = Header + vbNewLine _
                                                & "/fz""9""/fb1" & "NAME OF THE ESTABLISHMENT / FACTORY - " & lblDeductorName.Text
                                Header = Header + vbNewLine & frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & _
                                                                                            frmOrganisationIndex.txtAddress3.Text
                                Header = Header + vbNewLine & frmOrganisationIndex.txtAddress4.Text & "," & _
                                                                        frmOrganisationIndex.cboCity.Text & " - " & frmOrganisationIndex.txtPIN.Text
                            Else
                                Header = "/fz""14""/fb1" _
                                            & "/c" & "REGISTER OF PAYMENT OF WAGES" _
                                            & "/n" & "/fz""11""/n" & "/c/fb1" & "( WITH EMPLOYEES STATE INSURANCE COLUMN )" _
                                            & "/fz""10""/n" & "/c" & "Form IV Revised Under Delhi Payment of wages rule 1971 " _
                                            & "/fz""10""/n" & "/c" & "For The Month of " & cboMonth.Text & " - " & frmOrganisationIndex.cboFinancialYear.Text _
                                            & "/fz""11""/n" & "/c/fb0" & "/n"
                                Header = Header + vbNewLine _
                                                & "/fz""9""/fb1" & "NAME OF THE ESTABLISHMENT / FACTORY - " & lblDeductorName.Text
                                Header = Header + vbNewLine & frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & _
                                                                                            frmOrganisationIndex.txtAddress3.Text
                                Header = Header + vbNewLine & frmOrganisationIndex.txtAddress4.Text & "," & _
                                                                        frmOrganisationIndex.cboCity.Text & " - " & frmOrganisationIndex.txtPIN.Text
                            End If
                        Case Else
                            Header = "/fz""14""/fb1/c" & frmOrganisationIndex.lblGroupName.Text & _
                                                    "/n/fz""11""/n/c/fb1" & lblDeductorName.Text & "/n/c" & _
                                                    frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & _
                                                    frmOrganisationIndex.txtAddress3.Text & "/n/c" & _
                                                    frmOrganisationIndex.txtAddress4.Text & "," & _
                                                    frmOrganisationIndex.cboCity.Text & "," & _
                                                    frmOrganisationIndex.cboState.Text & "/n" & _
                                                    "/fz""11""/n/c/fb1" & Qualifier & "/fz""11""" & "/n" & "/c/fb0" & "/n"
                    End Select

                End If
            ' For any non-zero ParentTag, ChildTag is ignored. The only choice left is whether to
            ' print a group name line.
            Case Else
                If Trim(frmOrganisationIndex.lblGroupName.Text) <> "" Then
                    Header = "/fz""14""/fb1" & "/c" & frmOrganisationIndex.lblGroupName.Text & _
                                            "/n/fz""11""/n/c/fb1" & lblDeductorName.Text & "/n/c" & _
                                            frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & _
                                            frmOrganisationIndex.txtAddress3.Text & "/n/c" & _
                                            frmOrganisationIndex.txtAddress4.Text & "," & _
                                            frmOrganisationIndex.cboCity.Text & "," & _
                                            frmOrganisationIndex.cboState.Text & "/n" & _
                                            "/fz""11""/n/c/fb1" & Qualifier & "/fz""11""" & "/n" & "/c/fb0" & "/n"
                Else
                    ' Without a group name, the deductor name becomes the 14pt first line.
                    Header = "/fz""14""/fb1" & "/c" & lblDeductorName.Text & "/n/c" & _
                                            frmOrganisationIndex.txtAddress1.Text & Space(1) & frmOrganisationIndex.txtAddress2.Text & Space(1) & _
                                            frmOrganisationIndex.txtAddress3.Text & "/n/c" & _
                                            frmOrganisationIndex.txtAddress4.Text & "," & _
                                            frmOrganisationIndex.cboCity.Text & "," & _
                                            frmOrganisationIndex.cboState.Text & "/n" & _
                                            "/fz""11""/n/c/fb1" & Qualifier & "/fz""11""" & "/n" & "/c/fb0" & "/n"
                End If
        End Select

        ' The timestamp uses Date.Now in the current culture's default format.
        strFooter = "Generated On:" & Date.Now.ToString() & vbCrLf & vbCrLf & "TaxPro EnterPrize"

        With sprReport

            ' If there is no grid control, the handler returns before any print setup.
            If sprReport Is Nothing Then
                Exit Sub
            End If

            ' Row 0 is made visible so it appears on the printout.
            .ActiveSheet.Rows(0).Visible = True

            .ActiveSheet.PrintInfo.ShowColumnHeaders = True
            .ActiveSheet.PrintInfo.ShowRowHeaders = True
            .ActiveSheet.PrintInfo.ShowGrid = True
            sprActtiveSheet = .ActiveSheet
            With sprActtiveSheet
                .PrintInfo.ShowShadows = False
                .PrintInfo.Header = Header
                .PrintInfo.Footer = strFooter
                .PrintInfo.ShowBorder = True
                .PrintInfo.UseMax = True
                ' Margins scale the typed value by 5.67 and round to Int32. For example, 10
                ' becomes 56.7, then 57. Non-numeric text gives Val 0, so the margin is 0.
                .PrintInfo.Margin.Left = CType((Val(Me.txtLeftMargin.Text) * 5.67), Int32)
                .PrintInfo.Margin.Top = CType((Val(Me.txtTopMargin.Text) * 5.67), Int32)

                ' If neither orientation option is checked, the sheet keeps whatever orientation
                ' it already has.
                If optPotrate.Checked = True Then
                    .PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
                ElseIf optLandScape.Checked = True Then
                    .PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
                End If

                ' With auto setting on, smart printing is used, and the page range and paper size
                ' controls are ignored.
                If chkUseAutoSetting.Checked = False Then

                    If optPageRange.Checked = True Then
                        .PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.PageRange
                        ' The page range is validated only when printing starts from cmdOk.
                        ' Clicking btnPrint directly sends these values through unchecked.
                        .PrintInfo.PageStart = CType(Val(txtPageFrom.Text), Int32)
                        .PrintInfo.PageEnd = CType(Val(txtPageTo.Text), Int32)
                    Else
                        .PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.All
                    End If

                    Dim strArr(3) As String
                    ' The combo text has the form "name | width | height" built in
                    ' cboPrinter_SelectedIndexChanged. Only the trimmed name part is used here;
                    ' the size comes from the text boxes.
                    strArr = Split(cboPaperSize1.Text, "|")

                    ' With no paper size selected, A4 is used at 827 x 1169, in PaperSize's
                    ' hundredths of an inch.
                    If cboPaperSize1.SelectedIndex <> -1 Then
                        ' Width and height come from the text boxes, which selecting a paper size
                        ' fills but the user may edit afterwards.
                        .PrintInfo.PaperSize = New System.Drawing.Printing.PaperSize(CStr(strArr(0).Trim), CInt(Val(txtPaperWidth.Text)), CInt(Val(txtPaperHeight.Text)))
                    Else
                        .PrintInfo.PaperSize = New System.Drawing.Printing.PaperSize(CStr(Printing.PaperKind.A4), 827, 1169)
                    End If
                Else
                    .PrintInfo.UseSmartPrint = True
                End If

                .PrintInfo.JobName = "TaxPro EnterPrize"

                ' Preview and the print dialog are both switched on, so PrintSheet shows them
                ' before anything reaches the printer.
                .PrintInfo.Preview = True
                .PrintInfo.ShowPrintDialog = True
            End With

            sprReport.PrintSheet(sprReport.ActiveSheetIndex)
        End With
' Both the normal path and the error path end here, restoring the default cursor.
L1:
        Cursor = Cursors.Default

        Exit Sub
L2:
        Call LogError(Err.Description, "frmMISReport - btnPrint_Click", True)
        ' Resume clears the error state and continues at L1.
        Resume L1
    End Sub

    Private Sub PreviewSheetToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreviewSheetToolStripMenuItem.Click

        ' Reuses the full print flow, including the heading prompt and the current panel settings.
        btnPrint_Click(sender, e)

    End Sub

    Private Sub CustomizeReportStructureToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CustomizeReportStructureToolStripMenuItem.Click

        ' Delegates to the customize button's handler with the same arguments.
        btnCustomize_Click(sender, e)

    End Sub

#Region "Event handlers of the print settings"
    ''' <summary>The paper sizes of the chosen printer, each as "name | width | height" (hundredths of an inch).</summary>
    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        ' Clearing first removes sizes left from the previously chosen printer. With no printer
        ' selected, the list stays empty.
        cboPaperSize1.Items.Clear()
        If cboPrinter.SelectedIndex = -1 Then Exit Sub
        Try
            Dim objPrinter As New System.Drawing.Printing.PrinterSettings
            ' Setting PrinterName makes PaperSizes report the sizes for that printer.
            objPrinter.PrinterName = cboPrinter.Text
            For Each objSize As System.Drawing.Printing.PaperSize In objPrinter.PaperSizes
                ' The " | " separator must stay in step with the Split on "|" in btnPrint_Click
                ' and cboPaperSize1_SelectedIndexChanged.
                cboPaperSize1.Items.Add(objSize.PaperName & " | " & objSize.Width.ToString & " | " & objSize.Height.ToString)
            Next
        Catch ex As Exception
            ' On failure, the error is logged and any sizes already added stay in the list.
            LogError(ex.Message, "cboPrinter_SelectedIndexChanged", True)
        End Try
    End Sub

    Private Sub cboPaperSize1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaperSize1.SelectedIndexChanged
        ' For example, "Letter | 850 | 1100" splits into three parts, giving "850" and "1100"
        ' after trimming. Text with fewer than three parts leaves both boxes unchanged.
        Dim strSize() As String = Split(cboPaperSize1.Text, "|")
        If strSize.Length >= 3 Then
            txtPaperWidth.Text = Trim(strSize(1))
            txtPaperHeight.Text = Trim(strSize(2))
        End If
    End Sub

    Private Sub optAllPages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllPages.CheckedChanged
        ' The From/To boxes are editable only when a page range, not all pages, is wanted.
        txtPageFrom.Enabled = Not optAllPages.Checked
        txtPageTo.Enabled = Not optAllPages.Checked
    End Sub

    ''' <summary>Prints the report with the settings chosen.</summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Rejects a start of 0 or below, or an end before the start. For example, From 3 To 2
        ' fails, and blank or non-numeric text counts as 0. The check runs only when the
        ' page-range option is checked.
        If optPageRange.Checked And (Val(txtPageFrom.Text) <= 0 Or Val(txtPageTo.Text) < Val(txtPageFrom.Text)) Then
            MsgBox("Enter a valid page range.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The panel is hidden first, so the preview and print dialog are not covered by it.
        pnlPrintSetting.Visible = False
        btnPrint_Click(sender, e)
    End Sub

    Private Sub btnPrintCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintCancel.Click
        pnlPrintSetting.Visible = False
    End Sub

    ''' <summary>Offers the installed printers and shows the print settings.</summary>
    Private Sub butPrintSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrintSetting.Click
        ' The list is rebuilt on every opening, so newly installed or removed printers show up.
        cboPrinter.Items.Clear()
        For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(strPrinter)
        Next
        ' Selecting the first printer raises SelectedIndexChanged, which loads that printer's
        ' paper sizes.
        If cboPrinter.Items.Count > 0 Then cboPrinter.SelectedIndex = 0
        ' Brings the page-range boxes' enabled state in line with the current option before the
        ' panel appears.
        optAllPages_CheckedChanged(sender, e)
        pnlPrintSetting.Visible = True
        ' BringToFront keeps the panel above the report grid while the settings are being chosen.
        pnlPrintSetting.BringToFront()
    End Sub
#End Region
End Class
