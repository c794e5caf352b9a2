' Lets the user tailor how the report grid sprReport looks and stores those choices for each
' deductor-assessee and report. Saved settings are rows in dsReportStructure.Tables(0), one per
' column name, keyed by ParentTag (set by the toolbar drop-down buttons) and ChildTag.
' btnCustomize_Click copies the grid's current columns and any saved sort choices into the
' sprColumnList panel. btbApplyReportSettings_Click replaces the stored rows with the panel's
' contents, reloads the dataset and refreshes the report. CustomizeReportStructure applies the
' rows as last loaded back onto sprReport.
Imports System.Windows.Forms.DataGridView
Imports System.IO
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports GraphNewUC
Imports System.Data.SqlServerCe
Imports System.Math

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matches each grid column to a saved row by its label, with single quotes doubled so the
    ''' DataTable.Select filter stays valid. Row height and font come from the report's first saved
    ''' row. The save writes the same height and font on every row, so any row gives the same
    ''' values. They are reapplied for each matched column.
    ''' </summary>
    Private Sub CustomizeReportStructure()
        For inti As Integer = 0 To sprReport_Sheet1.ColumnCount - 1
            If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprReport_Sheet1.Columns(inti).Label, "'", "''") & "'").Length > 0 Then
                For intj As Integer = 0 To sprReport.ActiveSheet.NonEmptyRowCount - 1
                    ' A null or non-positive saved height falls back to 20. For example, a stored
                    ' 0 gives rows 20 high and a stored 25 gives rows 25 high. Only rows up to
                    ' NonEmptyRowCount are resized.
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportRowHeight")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportRowHeight")) > 0 Then
                        sprReport.ActiveSheet.Rows(intj).Height = CSng(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportRowHeight"))
                    Else
                        sprReport.ActiveSheet.Rows(intj).Height = 20
                    End If
                Next
                ' A null or non-positive saved font size resets the grid to 9-point Microsoft Sans
                ' Serif. Otherwise only the size changes, and the current font name and style are
                ' kept.
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportFont")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportFont")) > 0 Then
                    sprReport.Font = New Font(sprReport.Font.Name, CSng(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportFont")), sprReport.Font.Style, GraphicsUnit.Point, 0)
                Else
                    sprReport.Font = New Font("Microsoft Sans Serif", 9, sprReport.Font.Style, GraphicsUnit.Point, 0)
                End If
                ' A column saved as not visible, or with a null flag, is hidden with width 0. A
                ' visible one takes its saved width, and a null saved width also gives 0.
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprReport_Sheet1.Columns(inti).Label, "'", "''") & "'")(0)("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprReport_Sheet1.Columns(inti).Label, "'", "''") & "'")(0)("ColumnVisibleValue")) = True Then
                    sprReport_Sheet1.Columns(inti).Visible = True
                    sprReport_Sheet1.Columns(inti).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprReport_Sheet1.Columns(inti).Label, "'", "''") & "'")(0)("ColumnWidth")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprReport_Sheet1.Columns(inti).Label, "'", "''") & "'")(0)("ColumnWidth"))
                Else
                    sprReport_Sheet1.Columns(inti).Visible = False
                    sprReport_Sheet1.Columns(inti).Width = 0
                End If
            Else
                ' A column with no saved row gets its preferred width and is shown. The default
                ' row height and font apply only when the report has no saved row at all.
                sprReport_Sheet1.Columns(inti).Width = sprReport_Sheet1.Columns(inti).GetPreferredWidth
                sprReport_Sheet1.Columns(inti).Visible = True
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length = 0 Then
                    For intj As Integer = 0 To sprReport.ActiveSheet.NonEmptyRowCount - 1
                        sprReport.ActiveSheet.Rows(intj).Height = 20
                    Next
                    sprReport.Font = New Font("Microsoft Sans Serif", 9, sprReport.Font.Style, GraphicsUnit.Point, 0)
                End If
            End If
        Next
    End Sub


    Private Sub btnCustomize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustomize.Click
        'Allow user to change column visibility and width, change report font size into this spread...
        Try
            ' Reports 13, 14, 17 and 45 under the group tagged "0" cannot be customised, so the
            ' handler stops before the panel opens.
            Select Case ParentTag
                Case "0"
                    Select Case ChildTag
                        Case "13", "14", "17", "45"
                            MsgBox("Report Customisation is not applicable for selected report.", MsgBoxStyle.Exclamation)
                            Exit Sub
                    End Select


            End Select

            Dim sprTmp As New FarPoint.Win.Spread.FpSpread
            Dim intGroupStart As Integer
            Dim blnSpreaderGroup As Boolean


            Dim columnCount As Integer
            ' The wide layout shows sort columns 3 and 4. The branches below narrow the list and
            ' panel to 444 and 449 whenever those columns are hidden.
            sprColumnList.Width = 620
            pnlCustomize.Width = 626

            sprColumnList_Sheet1.Columns(3).Visible = True
            sprColumnList_Sheet1.Columns(4).Visible = True


            ' Sort columns stay visible only for reports in ToolStripDropDownButton1's group whose
            ' IDs are not listed below. Every other group always gets the narrow panel without
            ' sorting.
            If ParentTag = ToolStripDropDownButton1.Tag Then
                Select Case ChildTag 'Hide For File Generation

                    Case "6", "7", "18", "19", "23", "24", "25", "27", "32"

                        sprColumnList_Sheet1.Columns(3).Visible = False
                        sprColumnList_Sheet1.Columns(4).Visible = False
                        sprColumnList.Width = 444
                        pnlCustomize.Width = 449

                End Select
            Else
                sprColumnList_Sheet1.Columns(3).Visible = False
                sprColumnList_Sheet1.Columns(4).Visible = False
                sprColumnList.Width = 444
                pnlCustomize.Width = 449
            End If
            lblCustomizeReportText.Width = pnlCustomize.Width


            lblCustomizeReportText.Text = lblHeading.Text
            pnlCustomize.Visible = True
            ' Setting the count to 0 first drops rows left over from an earlier opening before 20
            ' blank rows are added.
            sprColumnList_Sheet1.RowCount = 0
            sprColumnList_Sheet1.RowCount = 20

            ' Places the two buttons side by side around the panel's centre. With a 626-wide panel
            ' and both buttons 80 wide, Apply goes to x=233 and Exit to x=313, so Apply ends
            ' exactly where Exit starts.
            btbApplyReportSettings.Location = New Point(CInt(pnlCustomize.Width / 2 - btbApplyReportSettings.Width / 2 - btnExitReportSettings.Width / 2), btbApplyReportSettings.Location.Y)
            btnExitReportSettings.Location = New Point(CInt(pnlCustomize.Width / 2 + btbApplyReportSettings.Width / 2 - btnExitReportSettings.Width / 2), btnExitReportSettings.Location.Y)

            With sprReport
                'Loads columns into listcoluumns
                columnCount = .ActiveSheet.ColumnCount
                If Not .ActiveSheet Is Nothing Then
                    Dim j As Integer = 0

                    ' Two or more header rows mean grouped headers, so list names are built from
                    ' both header rows instead of the column label.
                    If .ActiveSheet.ColumnHeader.RowCount > 1 Then blnSpreaderGroup = True


                    For i As Integer = 0 To columnCount - 1
                        ' Keeps one spare row at the bottom: the list grows by one whenever j
                        ' reaches its last row.
                        If j >= sprColumnList_Sheet1.RowCount - 1 Then
                            sprColumnList_Sheet1.RowCount = sprColumnList_Sheet1.RowCount + 1
                        End If

                        If blnSpreaderGroup = True Then
                            ' Report 30 in ToolStripDropDownButton1's group always takes only the
                            ' top header text.
                            If ParentTag = ToolStripDropDownButton1.Tag And ChildTag = 30 Then
                                sprColumnList_Sheet1.Cells(j, 0).Text = .ActiveSheet.ColumnHeader.Cells(0, i).Text
                            ElseIf Trim(.ActiveSheet.ColumnHeader.Cells(1, i).Text) = "" Then  ' This logic is added because Select pan vs unegster taxpayer in vat report
                                sprColumnList_Sheet1.Cells(j, 0).Text = .ActiveSheet.ColumnHeader.Cells(0, i).Text
                            ' A non-blank top cell starts a group. Its text is joined to the
                            ' sub-header as "Top-Sub", and its index is kept so that later columns
                            ' with a blank top cell, as under a spanned header, reuse it. For
                            ' example, "Amount" over "Paid" and "Due" gives "Amount-Paid" then
                            ' "Amount-Due".
                            ElseIf .ActiveSheet.ColumnHeader.Cells(0, i).Text <> "" Then
                                sprColumnList_Sheet1.Cells(j, 0).Text = .ActiveSheet.ColumnHeader.Cells(0, i).Text & "-" & .ActiveSheet.ColumnHeader.Cells(1, i).Text
                                intGroupStart = i
                            Else
                                sprColumnList_Sheet1.Cells(j, 0).Text = .ActiveSheet.ColumnHeader.Cells(0, intGroupStart).Text & "-" & .ActiveSheet.ColumnHeader.Cells(1, i).Text
                            End If
                        Else
                            sprColumnList_Sheet1.Cells(j, 0).Text = .ActiveSheet.Columns(i).Label
                        End If

                        If .ActiveSheet.Columns(i).Visible Then
                            sprColumnList_Sheet1.Cells(j, 1).Value = True
                        Else
                            sprColumnList_Sheet1.Cells(j, 1).Value = False
                        End If


                        ' The column's Tag is carried on the list cell and is later saved as
                        ' DBColumnName.
                        sprColumnList_Sheet1.Cells(j, 0).Tag = .ActiveSheet.Columns(i).Tag

                        ' Saved sort choices are looked up by the list name just built. With
                        ' grouped headers the key is therefore the combined "Top-Sub" text, which
                        ' is the same name the save writes.
                        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprColumnList_Sheet1.Cells(j, 0).Text, "'", "''") & "'").Length > 0 Then
                            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprColumnList_Sheet1.Cells(j, 0).Text, "'", "''") & "'")(0)("SortOn")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprColumnList_Sheet1.Cells(j, 0).Text, "'", "''") & "'")(0)("SortOn")) = True Then
                                sprColumnList_Sheet1.Cells(j, 3).Value = True
                                sprColumnList_Sheet1.Cells(j, 4).Text = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprColumnList_Sheet1.Cells(j, 0).Text, "'", "''") & "'")(0)("SortingOrder")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprColumnList_Sheet1.Cells(j, 0).Text, "'", "''") & "'")(0)("SortingOrder"))
                                ' A saved sorting order of 0 is shown as an empty cell.
                                If Trim(sprColumnList_Sheet1.Cells(j, 4).Text) = 0 Then sprColumnList_Sheet1.Cells(j, 4).ResetText()
                            End If
                        End If
                        ' The width is read from the grid as it is currently displayed. A hidden column,
                        ' which CustomizeReportStructure leaves at width 0, offers its preferred width, so
                        ' it shows again when it is ticked.
                        sprColumnList_Sheet1.Cells(j, 2).Text = IIf(.ActiveSheet.Columns(i).Visible, .ActiveSheet.Columns(i).Width, .ActiveSheet.Columns(i).GetPreferredWidth)
                        j = j + 1
                    Next
                End If

            End With

            ' Row height and font come from the report's first saved row, and a null value shows
            ' as 0. With no saved row, the two fields keep whatever they held before.
            If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
                txtRowHeight.Text = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportRowHeight")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportRowHeight"))
                cboReportFont.Text = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportFont")), 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("ReportFont"))

            End If
            pnlCustomize.Visible = True
            pnlCustomize.BringToFront()

        Catch ex As Exception
            ' Failures are logged rather than shown as an unhandled error, and the finally block
            ' still resets the cursor.
            LogError(ex.Message, "btnCustomizeReportStructure_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub lblCustomizeReportText_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnExitReportSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitReportSettings.Click
        'Cancel changes of report font size, column width and visibility
        pnlCustomize.Visible = False
    End Sub

    Private Sub btbApplyReportSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btbApplyReportSettings.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            'Save the report settings
            If blnReportStructureChange = True Then
                ' Builds a single batch. It first deletes this deductor-assessee's rows for the
                ' current report, then adds one insert per list row that has a name, so the stored
                ' rows match the list.
                StrSql = "Delete From [Report Structure Settings] Where " & _
                    "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                    " ReportParentID=" & ParentTag & " And ReportID=" & ChildTag
                For intI As Integer = 0 To sprColumnList_Sheet1.NonEmptyRowCount - 1
                    If Trim(sprColumnList_Sheet1.Cells(intI, 0).Text) <> "" Then
                        ' Each insert stores the visibility and sort flags as 1 or 0, and the
                        ' width and sort order through Val, so non-numeric text becomes 0.
                        ' DBColumnName is the column Tag, or an empty string when there is none.
                        ' Every row gets the same row height and font. Single quotes in text
                        ' values are doubled.
                        StrSql = StrSql & vbCrLf & "Insert Into [Report Structure Settings] " & _
                        "(DeductorAssesseeNo,ReportParentID,ReportID,ColumnName,ColumnVisibleValue,ColumnWidth,SortOn,SortingOrder,DBColumnName,ReportRowHeight,ReportFont) " & _
                        "Values (" & intDeductorAssesseeNo.ToString & "," & ParentTag & "," & ChildTag & ",'" & Replace(sprColumnList_Sheet1.Cells(intI, 0).Text, "'", "''") & "', " & IIf(sprColumnList_Sheet1.Cells(intI, 1).Value = True, 1, 0).ToString & "," & Val(sprColumnList_Sheet1.Cells(intI, 2).Text).ToString & "," & IIf(sprColumnList_Sheet1.Cells(intI, 3).Value = True, 1, 0).ToString & "," & Val(sprColumnList_Sheet1.Cells(intI, 4).Text).ToString & ",'" & Replace(IIf(sprColumnList_Sheet1.Cells(intI, 0).Tag = Nothing, "", sprColumnList_Sheet1.Cells(intI, 0).Tag).ToString, "'", "''") & "', " & Val(txtRowHeight.Text).ToString & "," & Val(cboReportFont.Text).ToString & ")"
                    End If
                Next

                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                ' A CommandTimeout of 0 lets the batch run without a time limit.
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
                ' The dataset is emptied and refilled with all of this deductor-assessee's
                ' settings, so later lookups in Tables(0) see the rows just saved.
                dsReportStructure.Clear()

                StrSql = "Select * From [Report Structure Settings] " & _
                    "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                CheckDatabaseConnection()
                adReportStructure = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                adReportStructure.Fill(dsReportStructure, "ReportStructureSettings")
            End If
            pnlCustomize.Visible = False
            ' The report is refreshed only after the reload, so the dataset already holds the new
            ' rows when this call runs.
            Call RefreshReportToolStripMenuItem_Click(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "btnCustomizeReportStructure_Click", True)
        Finally
            ' The shared command text and command are cleared, and a reader left open in the
            ' shared reader variable is closed.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        ' The button's Tag becomes ParentTag, the group key used in every settings filter and in
        ' the save.
        ParentTag = ToolStripDropDownButton1.Tag
    End Sub
    Private Sub ToolStripDropDownButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton2.Click
        ParentTag = ToolStripDropDownButton2.Tag
    End Sub

    Private Sub ToolStripDropDownButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton3.Click
        ParentTag = ToolStripDropDownButton3.Tag
    End Sub

    Private Sub ToolStripDropDownButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ParentTag = ToolStripDropDownButton4.Tag
    End Sub

    Private Sub ToolStripDropDownButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton5.Click
        ParentTag = ToolStripDropDownButton5.Tag
    End Sub

End Class
