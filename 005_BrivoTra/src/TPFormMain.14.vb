Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Module TPFormMain

    ''' <summary>
    ''' intSearch is a key code or SearchFlags. Keys.F (Ctrl+F) asks for a text and finds it in any
    ''' column, ignoring case; Keys.N finds the next cell with the same text. With flags, the text
    ''' is asked for unless Next is set, and only the active column is searched unless AllColumns
    ''' is set. The first cell after the active one (row by row, wrapping to the top) whose text
    ''' contains the search text is selected; a text not found is reported.
    ''' </summary>
    Public Sub SearchInSpreadSheet(ByVal sprSheet As FpSpread, ByVal intSearch As Integer)
        Dim Flags As SearchFlags = intSearch
        If intSearch = Keys.F Then Flags = SearchFlags.NoCaseSensitive Or SearchFlags.AllColumns
        If intSearch = Keys.N Then Flags = SearchFlags.NoCaseSensitive Or SearchFlags.AllColumns Or SearchFlags.Next
        Dim shtView As SheetView = sprSheet.ActiveSheet
        If (Flags And SearchFlags.Next) = 0 Or frmTaxProMainForm.strSearchString = "" Then
            Dim strText As String = InputBox("Find what:", "Search", frmTaxProMainForm.strSearchString)
            If strText = "" Then Exit Sub
            frmTaxProMainForm.strSearchString = strText
        End If
        Dim cmpMethod As CompareMethod = IIf((Flags And SearchFlags.NoCaseSensitive) <> 0, CompareMethod.Text, CompareMethod.Binary)
        Dim intFirstCol As Integer = 0
        Dim intLastCol As Integer = shtView.ColumnCount - 1
        If (Flags And SearchFlags.AllColumns) = 0 Then
            intFirstCol = shtView.ActiveColumnIndex
            intLastCol = shtView.ActiveColumnIndex
        End If
        Dim intCells As Integer = shtView.RowCount * (intLastCol - intFirstCol + 1)
        Dim intStart As Integer = Math.Max(shtView.ActiveRowIndex, 0) * (intLastCol - intFirstCol + 1) + Math.Max(shtView.ActiveColumnIndex - intFirstCol, 0)
        Dim i As Integer
        For i = 1 To intCells
            Dim intCell As Integer = (intStart + i) Mod intCells
            Dim intRow As Integer = intCell \ (intLastCol - intFirstCol + 1)
            Dim intCol As Integer = intFirstCol + intCell Mod (intLastCol - intFirstCol + 1)
            If InStr(1, shtView.Cells(intRow, intCol).Text & "", frmTaxProMainForm.strSearchString, cmpMethod) > 0 Then
                shtView.SetActiveCell(intRow, intCol)
                sprSheet.Focus()
                Exit Sub
            End If
        Next
        MsgBox("'" & frmTaxProMainForm.strSearchString & "' not found.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Puts the completed service between two dd/MM/yyyy dates in Years and Months, counting a
    ''' month only when its day is reached: 15/06/2010 to 14/09/2015 gives 5 years 2 months. A date
    ''' that does not parse, or an end before the start, gives 0 and 0.
    ''' </summary>
    Public Sub TotalPeriodOfService(ByVal strFromDate As String, ByVal strToDate As String)
        Years = 0
        Months = 0
        If Not IsDate(strFromDate) Or Not IsDate(strToDate) Then Exit Sub
        Dim dtFrom As Date = DateValue(strFromDate)
        Dim dtTo As Date = DateValue(strToDate)
        If dtTo < dtFrom Then Exit Sub
        Dim intMonths As Integer = DateDiff(DateInterval.Month, dtFrom, dtTo)
        If DateAndTime.Day(dtTo) < DateAndTime.Day(dtFrom) Then intMonths -= 1
        Years = intMonths \ 12
        Months = intMonths Mod 12
    End Sub

    ''' <summary>
    ''' Shared key handling of the dd/MM/yyyy date boxes: T sets today, + and - move the date in the
    ''' box one day on or back. Other keys are left to the box.
    ''' </summary>
    Public Sub GetCustomDate(ByVal ctlDate As Control, ByVal chKey As Char)
        If ctlDate Is Nothing Then Exit Sub
        Select Case chKey
            Case "T"c, "t"c
                ctlDate.Text = Format(Date.Today, "dd/MM/yyyy")
            Case "+"c, "-"c
                If IsDate(ctlDate.Text) Then
                    ctlDate.Text = Format(DateAdd(DateInterval.Day, IIf(chKey = "+"c, 1, -1), DateValue(ctlDate.Text)), "dd/MM/yyyy")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Exports a spreadsheet to an Excel file; the export itself is frmPFAttendRegister's.
    ''' </summary>
    Public Sub ExportoExcel(ByVal sprActiveControl As Control)
        frmPFAttendRegister.ExportoExcell(sprActiveControl)
    End Sub

    ''' <summary>
    ''' Lists in cboReligen the distinct values already saved in column strColumn of table
    ''' strTable, keeping the text shown.
    ''' </summary>
    Public Sub LoadReligenCombo(ByVal strColumn As String, ByVal strTable As String, ByVal cboReligen As ComboBox)
        Try
            Dim strText As String = cboReligen.Text
            Dim daReligen As New SqlDataAdapter("Select Distinct [" & strColumn & "] From [" & strTable & "] Where IsNull([" & strColumn & "],'') <> '' Order By [" & strColumn & "]", cnTpForms)
            Dim dtReligen As New DataTable
            daReligen.Fill(dtReligen)
            cboReligen.Items.Clear()
            For Each drReligen As DataRow In dtReligen.Rows
                cboReligen.Items.Add(drReligen(0).ToString)
            Next
            cboReligen.Text = strText
        Catch ex As Exception
            LogError(ex.Message, "LoadReligenCombo", True)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the folders under the program folder that the program writes into.
    ''' </summary>
    Public Sub CreateDirectories()
        Dim strFolder As String
        For Each strFolder In New String() {"TempFolder", "PDF", "Template", "FVU Current", "FVU Previous"}
            If Not System.IO.Directory.Exists(Application.StartupPath & "\" & strFolder) Then
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & strFolder)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hides a menu item and everything under it, as the main form does with every menu while the
    ''' demo has expired. Only the items that deal with the licence itself or end the program stay
    ''' visible, together with the menus that lead to them.
    ''' </summary>
    Public Sub InvisibleMenu(ByVal mnuItem As ToolStripItem)
        Dim blnKeep As Boolean = False
        If TypeOf mnuItem Is ToolStripMenuItem Then
            For Each mnuChild As ToolStripItem In CType(mnuItem, ToolStripMenuItem).DropDownItems
                If Not TypeOf mnuChild Is ToolStripSeparator Then
                    InvisibleMenu(mnuChild)
                    blnKeep = blnKeep Or mnuChild.Available
                End If
            Next
        End If
        Select Case mnuItem.Name
            Case "TurnOffToolStripMenuItem", "ExtendDemoToolStripMenuItem", "mnuImportLicenseFile"
                blnKeep = True
        End Select
        mnuItem.Available = blnKeep
    End Sub

    ''' <summary>
    ''' Takes the TPCRN saved with the licence user's registration row when LicenseTPCRN is empty.
    ''' </summary>
    Public Sub AssignMappedTPCRN()
        Try
            Dim cmdTPCRN As New SqlCommand("Select Top 1 TPCRN From [RegistrationDetails] Where UserID = @UserID And IsNull(TPCRN,'') <> ''", cnTpForms)
            cmdTPCRN.Parameters.AddWithValue("@UserID", LicenseUserId)
            Dim objTPCRN As Object = cmdTPCRN.ExecuteScalar()
            If objTPCRN IsNot Nothing AndAlso Not IsDBNull(objTPCRN) Then LicenseTPCRN = objTPCRN.ToString
        Catch ex As Exception
            LogError(ex.Message, "AssignMappedTPCRN", True)
        End Try
    End Sub

    ''' <summary>
    ''' Financial year (April to March) of today's date, e.g. "2024-2025" from April 2024 to March
    ''' 2025.
    ''' </summary>
    Public Function GetCurrentFY() As String
        Dim intYear As Integer = IIf(Date.Today.Month >= 4, Date.Today.Year, Date.Today.Year - 1)
        Return intYear.ToString & "-" & (intYear + 1).ToString
    End Function

    ''' <summary>
    ''' Asks for the challan input file (.csi) of the return and returns its path, or "" when the
    ''' dialog is cancelled.
    ''' </summary>
    Public Function ImportChallanFile() As String
        Dim dlgChallan As New OpenFileDialog
        dlgChallan.Filter = "Challan Input Files (*.csi)|*.csi|All Files (*.*)|*.*"
        dlgChallan.FilterIndex = 1
        dlgChallan.Title = "Select Challan Input File"
        If dlgChallan.ShowDialog() = DialogResult.OK Then Return dlgChallan.FileName
        Return ""
    End Function

    ''' <summary>
    ''' Puts in intEmpIDCount the number of employees of the selected organisation who have not
    ''' left.
    ''' </summary>
    Public Sub EmployeeCount()
        Try
            CheckDatabaseConnection()
            Dim cmdCount As New SqlCommand("Select Count(*) From [EmployeeInfo] Where DeductorId = @DeductorId And LeavingDate Is Null", cnTpForms)
            cmdCount.Parameters.AddWithValue("@DeductorId", intDeductorId)
            intEmpIDCount = CInt(cmdCount.ExecuteScalar())
        Catch ex As Exception
            intEmpIDCount = 0
            LogError(ex.Message, "EmployeeCount", True)
        End Try
    End Sub

    ''' <summary>
    ''' Puts in intNomineeId the next free gratuity nominee number (1 for an empty table). A save
    ''' running in a transaction passes it, as SqlClient refuses other commands on that connection.
    ''' </summary>
    Public Sub GenerateNomineeID(Optional ByVal sqlTran As SqlTransaction = Nothing)
        Try
            CheckDatabaseConnection()
            Dim cmdNominee As New SqlCommand("Select Max(NomineeID) From [GratuityNomineeDetails]", cnTpForms, sqlTran)
            Dim objMax As Object = cmdNominee.ExecuteScalar()
            intNomineeId = IIf(objMax Is Nothing OrElse IsDBNull(objMax), 0, Val(objMax & "")) + 1
        Catch ex As Exception
            LogError(ex.Message, "GenerateNomineeID", True)
        End Try
    End Sub

    ''' <summary>
    ''' A PF form's state box: the branch list (when the form has one) gets the branches of the
    ''' chosen state (all branches with no state), from the organisation's branch grid while it is
    ''' shown and from the sub-branch grid otherwise, with "ALL" first; the PF master row of the
    ''' state, or the row with no state, gives the code and group code. With no match the boxes keep
    ''' their text.
    ''' </summary>
    Public Sub FillPFStateBranchesAndCodes(ByVal cboState As ComboBox, ByVal chklstBranchList As CheckedListBox, ByVal txtCodeNo As TextBox, ByVal txtGroupCode As TextBox, ByVal strForm As String)
        If chklstBranchList IsNot Nothing Then
            chklstBranchList.Items.Clear()
            Dim sprBranches As SheetView
            If frmOrganisationIndex.sprBranchInfo.Visible = True Then
                sprBranches = frmOrganisationIndex.sprBranchInfo_Sheet1
            Else
                sprBranches = frmOrganisationIndex.sprSubBranchDetails_Sheet1
            End If
            For i As Integer = 0 To sprBranches.NonEmptyRowCount - 1
                If Trim(sprBranches.Cells(i, 0).Text) <> "" Then
                    If cboState.SelectedIndex = -1 OrElse UCase(sprBranches.Cells(i, 3).Text) = UCase(cboState.Text) Then
                        chklstBranchList.Items.Add(sprBranches.Cells(i, 0).Text)
                    End If
                End If
            Next
            chklstBranchList.Items.Insert(0, "ALL")
        End If
        Try
            Dim drPFMaster() As DataRow
            If cboState.SelectedIndex = -1 Then
                drPFMaster = frmOrganisationIndex.dsPFMaster.Tables(0).Select("Isnull(PFState,'Null Column')='Null Column'")
            Else
                drPFMaster = frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & Replace(cboState.Text, "'", "''") & "'")
            End If
            If drPFMaster.Length > 0 Then
                txtCodeNo.Text = IIf(IsDBNull(drPFMaster(0).Item("CodeNo")) = True, "", drPFMaster(0).Item("CodeNo"))
                txtGroupCode.Text = IIf(IsDBNull(drPFMaster(0).Item("GroupCode")) = True, "", drPFMaster(0).Item("GroupCode"))
            End If
        Catch ex As Exception
            LogError(ex.Message, strForm & " - cboState_SelectedIndexChanged", True)
        End Try
    End Sub

    ''' <summary>A numeric field of a saved row; 0 when the table has no such field or it is empty.</summary>
    Friend Function SavedValue(ByVal drRow As DataRow, ByVal strField As String) As Double
        If Not drRow.Table.Columns.Contains(strField) Then Return 0
        If IsDBNull(drRow(strField)) Then Return 0
        Return Val(drRow(strField).ToString)
    End Function

End Module
