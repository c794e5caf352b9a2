Imports System.Data.SqlClient

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmShiftRotation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Dispose(True) comes from an explicit Dispose call, and only then may other managed
        ' objects be touched. The component container stays Nothing when the designer added no
        ' components that need it, so both checks are required.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path so the window handle and child controls are released
        ' even when there is no component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the Handles clauses in this class attach to the control's events, and the
    ''' handlers follow whichever control is assigned to the field at the time.
    ''' </summary>
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnModifyDatewisePattern As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label5 As Label
    Friend WithEvents btnDeleteAll As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents cboRotationPattern1 As ComboBox
    Friend WithEvents cboRotationPeriod As ComboBox
    Friend WithEvents cboDatewiseRotationPattern1 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' A class-level Dim is Private, and these strings start as Nothing rather than an empty string
    ''' until code assigns them.
    ''' </summary>
    Dim InsertRotation As String
    Dim UpdateRotation As String
    Dim InserRotationDetails As String
    Dim UpdateRotationDetails As String
    Dim InsertDatewiseRotation As String
    Dim EmployeeIDCollection As String
    Dim InsertShift As String
    Dim UpdateShift As String
    Dim blnFormLoadInProgress As Boolean
    ''' <summary>
    ''' In VB.NET the single As clause types all three names, so each is a Boolean and starts as
    ''' False.
    ''' </summary>
    Dim blnFixedRotationChanged, blnDatewiseRotationChanged, blnAssignShiftChanged As Boolean

#Region "Event handlers of the rotation grids, their menu and the hover colours"
    ''' <summary>The grid the menu acts on: the one that has focus, else the shift assignment.</summary>
    Private Function ActiveRotationGrid() As FarPoint.Win.Spread.FpSpread
        ' Controls are compared with Is, by reference, to find the grid that has focus. When focus
        ' is on any other control, the last line returns sprAssignShift. So print and delete act
        ' on the assignment grid by default.
        If Me.ActiveControl Is sprShiftRotation Then Return sprShiftRotation
        If Me.ActiveControl Is sprDatewiseRotationDetails Then Return sprDatewiseRotationDetails
        Return sprAssignShift
    End Function

    Private Sub mnuPrintSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintSheet.Click
        ' The doubled quotes put /fz"11" into the text. In Spread's print header codes, /c centres
        ' the line, /n starts a new line, /fz sets the font size and /fb1 turns bold on. The
        ' header therefore prints two centred bold lines: the title and then strDeductorName.
        Dim strHeader As String = "/fz""11""/c/fb1Shift Rotation" & "/n/fz""11""/n/c/fb1" & strDeductorName
        ' CStr formats DateTime.Now with the current culture, so the footer's date and time layout
        ' depends on the machine's regional settings.
        PrintSpreadSheet(ActiveRotationGrid, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    ''' <summary>Removes the selected row from the grid; the change is kept when the grid is saved.</summary>
    Private Sub mnuDeleteRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteRows.Click
        Dim sprGrid As FarPoint.Win.Spread.FpSpread = ActiveRotationGrid()
        ' ActiveRowIndex is -1 when the sheet has no active row.
        Dim intRow As Integer = sprGrid.ActiveSheet.ActiveRowIndex
        ' Rows at or beyond NonEmptyRowCount are blank trailing rows, and removing them would
        ' change no data. For example, with data in rows 0 to 4 the count is 5, so an active blank
        ' row 5 exits here.
        If intRow = -1 Or intRow >= sprGrid.ActiveSheet.NonEmptyRowCount Then Exit Sub
        If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        ' RemoveRows shifts every row below it up by one. The row index of each later row
        ' therefore drops by one.
        sprGrid.ActiveSheet.RemoveRows(intRow, 1)
        ' Only the flag of the grid that lost a row is set. That keeps the dirty state of the
        ' other two grids unchanged.
        If sprGrid Is sprShiftRotation Then blnFixedRotationChanged = True
        If sprGrid Is sprDatewiseRotationDetails Then blnDatewiseRotationChanged = True
        If sprGrid Is sprAssignShift Then blnAssignShiftChanged = True
    End Sub

    Private Sub sprShiftRotation_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprShiftRotation.Advance
        ' Advance fires when Tab or Enter moves past the last cell. AdvanceNext is True for a
        ' forward move, and adding a row gives the user a new blank row to keep typing. For
        ' example, RowCount 10 becomes 11, and a backward move adds nothing.
        If e.AdvanceNext Then sprShiftRotation_Sheet1.RowCount = sprShiftRotation_Sheet1.RowCount + 1
    End Sub

    Private Sub sprDatewiseRotationDetails_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprDatewiseRotationDetails.Advance
        ' The same forward-only row growth as the fixed rotation grid, applied to the date-wise
        ' sheet.
        If e.AdvanceNext Then sprDatewiseRotationDetails_Sheet1.RowCount = sprDatewiseRotationDetails_Sheet1.RowCount + 1
    End Sub

    Private Sub sprAssignShift_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprAssignShift.Advance
        If e.AdvanceNext Then sprAssignShift_Sheet1.RowCount = sprAssignShift_Sheet1.RowCount + 1
    End Sub

    ''' <summary>
    ''' EditChange fires on each keystroke in a cell editor, and ComboCloseUp fires when a combo
    ''' cell's list closes. Either one marks the fixed rotation as changed. No handler here ever
    ''' resets the flag to False.
    ''' </summary>
    Private Sub sprShiftRotation_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprShiftRotation.EditChange, sprShiftRotation.ComboCloseUp
        blnFixedRotationChanged = True
    End Sub

    Private Sub sprDatewiseRotationDetails_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDatewiseRotationDetails.EditChange, sprDatewiseRotationDetails.ComboCloseUp
        blnDatewiseRotationChanged = True
    End Sub

    ''' <summary>
    ''' Only ComboCloseUp is handled for this grid, so typing in its editor does not set the flag.
    ''' The Delete key and row removal still set it.
    ''' </summary>
    Private Sub sprAssignShift_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprAssignShift.ComboCloseUp
        blnAssignShiftChanged = True
    End Sub

    ''' <summary>Delete clears the selected cell of an editable grid row; Ctrl+F searches.</summary>
    Private Sub RotationGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprShiftRotation.KeyDown, sprDatewiseRotationDetails.KeyDown, sprAssignShift.KeyDown
        ' The cast holds because this handler is attached only to the three FpSpread grids.
        Dim sprGrid As FarPoint.Win.Spread.FpSpread = CType(sender, FarPoint.Win.Spread.FpSpread)
        Dim intRow As Integer = sprGrid.ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = sprGrid.ActiveSheet.ActiveColumnIndex
        ' Modifiers must equal exactly Keys.Control, so Ctrl+Shift+F or Ctrl+Alt+F does not start
        ' a search.
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprGrid, Keys.F)
        ElseIf e.KeyCode = Keys.Delete And intRow <> -1 And intCol <> -1 Then
            ' Locked cells are read-only and are never cleared. The IsSelected check also requires
            ' the active cell to be part of the current selection.
            If sprGrid.ActiveSheet.Cells(intRow, intCol).Locked = False And sprGrid.ActiveSheet.IsSelected(intRow, intCol) Then
                ' ResetText empties the cell's text, and the matching grid is then flagged as
                ' changed, as a row deletion would be.
                sprGrid.ActiveSheet.Cells(intRow, intCol).ResetText()
                If sprGrid Is sprShiftRotation Then blnFixedRotationChanged = True
                If sprGrid Is sprDatewiseRotationDetails Then blnDatewiseRotationChanged = True
                If sprGrid Is sprAssignShift Then blnAssignShiftChanged = True
            End If
        End If
    End Sub

    ''' <summary>The tip over a column shows its heading, which the narrow columns cut off.</summary>
    Private Sub RotationGrid_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprShiftRotation.TextTipFetch, sprDatewiseRotationDetails.TextTipFetch, sprAssignShift.TextTipFetch
        Dim shtGrid As FarPoint.Win.Spread.SheetView = CType(sender, FarPoint.Win.Spread.FpSpread).ActiveSheet
        ' A column index outside 0 to ColumnCount - 1 gets no tip. This also keeps the Columns()
        ' lookup below in range.
        If e.Column < 0 Or e.Column >= shtGrid.ColumnCount Then Exit Sub
        e.ShowTip = True
        ' Label is the column header text shown on the sheet.
        e.TipText = shtGrid.Columns(e.Column).Label
    End Sub

    Private Sub btnAssignRotationPatternToGroup_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAssignRotationPatternToGroup.MouseHover
        ' Each button's MouseHover and MouseLeave handlers form a pair. They call the shared
        ' effect methods on frmAttaindenceRegForm only while blnApplyColorTheme is True, so with
        ' the theme off neither call runs.
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnAssignRotationPatternToGroup)
        End If
    End Sub

    Private Sub btnAssignRotationPatternToGroup_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAssignRotationPatternToGroup.MouseLeave
        If blnApplyColorTheme = True Then
            ' The leave call mirrors the hover call on the same button, so that button's hover
            ' effect is undone when the pointer moves away.
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnAssignRotationPatternToGroup)
        End If
    End Sub

    ''' <summary>
    ''' The assign-shift button uses the same theme-gated hover and leave pair.
    ''' </summary>
    Private Sub btnAssignShift_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAssignShift.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnAssignShift)
        End If
    End Sub

    Private Sub btnAssignShift_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAssignShift.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnAssignShift)
        End If
    End Sub

    ''' <summary>
    ''' The same pair for the fixed rotation modify button.
    ''' </summary>
    Private Sub btnModifyFixedRotation_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModifyFixedRotation.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnModifyFixedRotation)
        End If
    End Sub

    Private Sub btnModifyFixedRotation_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModifyFixedRotation.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnModifyFixedRotation)
        End If
    End Sub

    ''' <summary>
    ''' The same pair for the fixed rotation save button.
    ''' </summary>
    Private Sub btnSaveFixedRotation_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveFixedRotation.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSaveFixedRotation)
        End If
    End Sub

    Private Sub btnSaveFixedRotation_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveFixedRotation.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSaveFixedRotation)
        End If
    End Sub

    ''' <summary>
    ''' The same pair for the date-wise save button. Each handler names its button directly rather
    ''' than casting sender, so a handler copied to another button must have its argument changed as
    ''' well.
    ''' </summary>
    Private Sub btnSavedateWiseShiftRotation_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavedateWiseShiftRotation.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSavedateWiseShiftRotation)
        End If
    End Sub

    Private Sub btnSavedateWiseShiftRotation_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavedateWiseShiftRotation.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSavedateWiseShiftRotation)
        End If
    End Sub

#End Region
End Class
