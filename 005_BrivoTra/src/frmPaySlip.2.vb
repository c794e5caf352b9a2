' Edits, stores and prints a payslip layout held in a FarPoint spreadsheet, together with the
' paper, margin, label and signature settings kept for each deductor in the PayslipSetting table.
' On load the paper combo is filled from the installed printers, a flag on TPFormMain picks one of
' two grids, and any saved row overwrites the controls and that grid. Save writes the chosen grid
' to Payslip.xml in the startup folder, reads those bytes back and replaces the deductor's row in
' one transaction. The same flag decides which grid the row, logo and print handlers act on, and
' blnCopy silences the success message for a single save.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Partial Public Class frmPaySlip
    Inherits System.Windows.Forms.Form

    Private Sub frmPaySlip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L1
        ' Must run before the saved PaperName is matched below, because that match walks the
        ' combo's items; with no printers installed the combo is empty and no paper gets selected.
        FillPaperCombo()
        sprPayslipOther.Visible = TPFormMain.blnCustomizePayslipVeltetra
        sprPayslip.Visible = Not TPFormMain.blnCustomizePayslipVeltetra
        ' The organisation's saved setting replaces the designed layout, and the grid shown is
        ' written to Payslip.xml, where the payslips read it.
        Dim adSetting As New SqlDataAdapter("Select * From PayslipSetting Where DeductorAssesseeNo=@DeductorAssesseeNo", TPFormMain.cnTpForms)
        adSetting.SelectCommand.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = TPFormMain.intDeductorAssesseeNo
        Dim dtSetting As New DataTable
        adSetting.Fill(dtSetting)
        ' objSpread is whichever grid was just made visible, so the saved layout and the XML file
        ' always belong to the grid the user sees.
        Dim objSpread As FpSpread = IIf(TPFormMain.blnCustomizePayslipVeltetra, sprPayslipOther, sprPayslip)
        ' With no saved row, the designed grid and the controls' designer values stay as they are,
        ' but Payslip.xml is still rewritten from the visible grid.
        If dtSetting.Rows.Count <> 0 Then
            Dim drSetting As DataRow = dtSetting.Rows(0)
            ' Each item is a DataRowView over FillPaperCombo's table, whose column 0 is PaperName.
            ' The same name can appear once per printer, and the loop does not stop, so the last
            ' match wins.
            For intRow As Integer = 0 To cboPaperSize.Items.Count - 1
                If CStr(cboPaperSize.Items(intRow)(0)) = drSetting("PaperName").ToString Then cboPaperSize.SelectedIndex = intRow
            Next
            txtPageBreak.Text = drSetting("PageBreak").ToString
            txtLeftMargin.Text = drSetting("MarginLeft").ToString
            txtTopMargin.Text = drSetting("MarginTop").ToString
            txtRowHeight.Text = drSetting("SpreadRowHeight").ToString
            txtFontSize.Text = drSetting("SpreadFontSize").ToString
            ' A bit column's ToString gives "True" or "False"; a DBNull gives an empty string,
            ' which leaves the box unchecked.
            chkShowPaidLeaveDetails.Checked = (drSetting("ShowLeaveDetails").ToString = "True")
            chkShowSignature.Checked = (drSetting("ShowSignature").ToString = "True")
            chkShowLoanDetails.Checked = (drSetting("ShowLoanDetails").ToString = "True")
            txtPaidLeavesHeading.Text = drSetting("PaidLeavesHeading").ToString
            txtPaidLeavesLabel1.Text = drSetting("PaidLeavesLabel1").ToString
            txtPaidLeavesLabel2.Text = drSetting("PaidLeavesLabel2").ToString
            txtPaidLeavesLabel3.Text = drSetting("PaidLeavesLabel3").ToString
            txtLoanHead.Text = drSetting("LoanHeading").ToString
            txtLoanDate.Text = drSetting("LoanLabel1").ToString
            txtLoanAmt.Text = drSetting("LoanLabel2").ToString
            txtLoanBal.Text = drSetting("LoanLabel3").ToString
            txtLoanPaid.Text = drSetting("LoanLabel4").ToString
            txtLoanDescrp.Text = drSetting("LoanLabel5").ToString
            txtLoanAcctNo.Text = drSetting("LoanLabel6").ToString
            If Not IsDBNull(drSetting("AuthorisedSignature")) Then
                ' These bytes are what Save wrote, a PNG encoding of the picture box's background
                ' image.
                picSignature.BackgroundImage = Image.FromStream(New System.IO.MemoryStream(CType(drSetting("AuthorisedSignature"), Byte())))
            End If
            If Not IsDBNull(drSetting("SpreadFile")) Then
                Dim spdOpen As New FpSpread
                ' The stored XML is deserialized into a throwaway control. Its active sheet then
                ' replaces every sheet of the visible grid, so a saved layout fully overrides the
                ' designed one.
                FarPoint.Win.Spread.Model.SpreadSerializer.OpenXml(spdOpen, New System.IO.MemoryStream(CType(drSetting("SpreadFile"), Byte())))
                objSpread.Sheets.Clear()
                objSpread.Sheets.Add(spdOpen.ActiveSheet)
            End If
        End If
        ' The file is overwritten on every load; butSave_Click later writes it again and reads it
        ' back as the bytes it stores.
        objSpread.Save(Application.StartupPath.ToString + "\Payslip.xml", False)
L0:
        Exit Sub
L1:
        ' Resume L0 just leaves the method, so every step after the failing one is skipped; for
        ' example, a bad signature blob stops the grid from loading and the XML from being
        ' written.
        LogError(Err.Description, "frmPaySlip - frmPaySlip_Load", True)
        Resume L0
    End Sub

    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        On Error GoTo L1
        'Save the Spread to XML file
        Dim bytAuthSig() As Byte
        ' Only the grid currently shown is serialized, matching the one Load filled.
        If TPFormMain.blnCustomizePayslipVeltetra Then
            sprPayslipOther.Save(Application.StartupPath.ToString + "\Payslip.xml", False)
        Else
            sprPayslip.Save(Application.StartupPath.ToString + "\Payslip.xml", False)
        End If
        'Now Read this XML file into bytSpreadFile Variable

        'This Code is for SQL 2000 to Fire Update Query on Blob Field
        Dim cmdInsertSetting As SqlCommand
        Dim trnSave As SqlTransaction = Nothing
        Dim strPSFileName As String = Application.StartupPath.ToString + "\Payslip.xml"
        Dim strSpreadFileStream As New System.IO.FileStream(strPSFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim strSpreadFileReader As New System.IO.BinaryReader(strSpreadFileStream)
        ' The whole file is read in one call, and its length becomes the byte count for the
        ' SpreadFile column.
        Dim bytSpreadFile() As Byte = strSpreadFileReader.ReadBytes(Convert.ToInt32(strSpreadFileStream.Length))
        strSpreadFileReader.Close()
        strSpreadFileStream.Close()

        'Authorised Signature Save
        If picSignature.BackgroundImage IsNot Nothing Then
            ' The picture's bytes for the AuthorisedSignature column, written to memory.
            Dim msSignature As New System.IO.MemoryStream
            ' The image is re-encoded as PNG whatever format it was browsed in, so Load always
            ' gets PNG bytes back.
            picSignature.BackgroundImage.Save(msSignature, System.Drawing.Imaging.ImageFormat.Png)
            bytAuthSig = msSignature.ToArray()
        End If

        ' Delete and insert run as one batch, which keeps at most one row per deductor, the row
        ' Load reads as Rows(0).
        TPFormMain.StrSql = "Delete From PayslipSetting Where DeductorAssesseeNo =" & TPFormMain.intDeductorAssesseeNo.ToString
        TPFormMain.StrSql += vbCrLf & "Insert INTO PayslipSetting " _
            & "(DeductorAssesseeNo,PaperName,PageBreak,MarginLeft,  MarginTop,WidthPaper,HeightPaper,SpreadRowHeight,SpreadFontSize,SpreadFile,ShowLeaveDetails,ShowSignature,AuthorisedSignature,PaidLeavesHeading, PaidLeavesLabel1, PaidLeavesLabel2, PaidLeavesLabel3,LoanHeading,LoanLabel1,LoanLabel2,LoanLabel3,LoanLabel4,LoanLabel5,LoanLabel6,ShowLoanDetails) Values " _
            & "(@DeductorAssesseeNo,@PaperName,@PageBreak,@MarginLeft,@MarginTop,@WidthPaper,@HeightPaper,@SpreadRowHeight,@SpreadFontSize,@SpreadFile,@ShowLeaveDetails,@ShowSignature,@AuthorisedSignature,@PaidLeavesHeading, @PaidLeavesLabel1, @PaidLeavesLabel2, @PaidLeavesLabel3,@LoanHeading,@LoanLabel1,@LoanLabel2,@LoanLabel3,@LoanLabel4,@LoanLabel5,@LoanLabel6,@ShowLoanDetails )"
        cmdInsertSetting = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)

        cmdInsertSetting.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = TPFormMain.intDeductorAssesseeNo
        ' If nothing is selected, indexing with -1 raises an error before the transaction starts,
        ' so L1 logs it and nothing is written.
        cmdInsertSetting.Parameters.Add("@PaperName", SqlDbType.NVarChar).Value = CStr(cboPaperSize.Items(cboPaperSize.SelectedIndex)(0))
        ' Val reads only the leading number: "12mm" gives 12 and "abc" gives 0. That 0 is stored,
        ' not rejected.
        cmdInsertSetting.Parameters.Add("@PageBreak", SqlDbType.SmallInt).Value = Val(txtPageBreak.Text)
        cmdInsertSetting.Parameters.Add("@MarginLeft", SqlDbType.Int).Value = Val(txtLeftMargin.Text)
        cmdInsertSetting.Parameters.Add("@MarginTop", SqlDbType.Int).Value = Val(txtTopMargin.Text)
        ' Width and height come from the combo row as strings holding PrinterSettings' hundredths
        ' of an inch, and are turned back into numbers here.
        cmdInsertSetting.Parameters.Add("@WidthPaper", SqlDbType.Float).Value = Val(CStr(cboPaperSize.Items(cboPaperSize.SelectedIndex)(1)))
        cmdInsertSetting.Parameters.Add("@HeightPaper", SqlDbType.Float).Value = Val(CStr(cboPaperSize.Items(cboPaperSize.SelectedIndex)(2)))
        cmdInsertSetting.Parameters.Add("@SpreadRowHeight", SqlDbType.Int).Value = Val(txtRowHeight.Text)
        cmdInsertSetting.Parameters.Add("@SpreadFontSize", SqlDbType.Int).Value = Val(txtFontSize.Text)
        cmdInsertSetting.Parameters.Add("@SpreadFile", SqlDbType.VarBinary).Value = bytSpreadFile
        cmdInsertSetting.Parameters.Add("@ShowLeaveDetails", SqlDbType.Bit).Value = IIf(chkShowPaidLeaveDetails.Checked, 1, 0)
        cmdInsertSetting.Parameters.Add("@ShowSignature", SqlDbType.Bit).Value = IIf(chkShowSignature.Checked, 1, 0)
        ' With no picture, the column is set to NULL, and Load then skips the signature.
        cmdInsertSetting.Parameters.Add("@AuthorisedSignature", SqlDbType.VarBinary).Value = IIf(bytAuthSig Is Nothing, DBNull.Value, bytAuthSig)

        cmdInsertSetting.Parameters.Add("@PaidLeavesHeading", SqlDbType.NVarChar).Value = txtPaidLeavesHeading.Text
        cmdInsertSetting.Parameters.Add("@PaidLeavesLabel1", SqlDbType.NVarChar).Value = txtPaidLeavesLabel1.Text
        cmdInsertSetting.Parameters.Add("@PaidLeavesLabel2", SqlDbType.NVarChar).Value = txtPaidLeavesLabel2.Text
        cmdInsertSetting.Parameters.Add("@PaidLeavesLabel3", SqlDbType.NVarChar).Value = txtPaidLeavesLabel3.Text

        cmdInsertSetting.Parameters.Add("@LoanHeading", SqlDbType.NVarChar).Value = txtLoanHead.Text
        cmdInsertSetting.Parameters.Add("@LoanLabel1", SqlDbType.NVarChar).Value = txtLoanDate.Text
        cmdInsertSetting.Parameters.Add("@LoanLabel2", SqlDbType.NVarChar).Value = txtLoanAmt.Text
        cmdInsertSetting.Parameters.Add("@LoanLabel3", SqlDbType.NVarChar).Value = txtLoanBal.Text
        cmdInsertSetting.Parameters.Add("@LoanLabel4", SqlDbType.NVarChar).Value = txtLoanPaid.Text
        cmdInsertSetting.Parameters.Add("@LoanLabel5", SqlDbType.NVarChar).Value = txtLoanDescrp.Text
        cmdInsertSetting.Parameters.Add("@LoanLabel6", SqlDbType.NVarChar).Value = txtLoanAcctNo.Text

        cmdInsertSetting.Parameters.Add("@ShowLoanDetails", SqlDbType.NVarChar).Value = IIf(chkShowLoanDetails.Checked, 1, 0)


        ' The transaction covers both statements, so if the insert fails the rollback at L1 also
        ' undoes the delete and the previous row survives.
        trnSave = TPFormMain.cnTpForms.BeginTransaction()
        cmdInsertSetting.Transaction = trnSave
        cmdInsertSetting.ExecuteNonQuery()
        trnSave.Commit()
        trnSave = Nothing
        cmdInsertSetting = Nothing
        ' blnCopy is cleared on both the success and the error path, so it suppresses the message
        ' for one save only.
        If blnCopy = False Then

            MsgBox("Payslip Setting Saved Successfully", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

        End If
        blnCopy = False
L0:
        blnCopy = False

        Exit Sub
L1:
        ' Rolls back only when the failure came after BeginTransaction; earlier failures, such as
        ' reading the file, have nothing to undo.
        If trnSave IsNot Nothing Then trnSave.Rollback() : trnSave = Nothing
        LogError(Err.Description, "frmPaySlip - butSave_Click", True)
        Resume L0

    End Sub

    Public Sub butPrintPayslip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrintPayslip.Click
        PrintPayslip()
    End Sub
    ''' <summary>
    ''' Prints the active sheet of the visible grid with the form's margins and paper. Expired demos
    ''' and read-only admin users are turned away first.
    ''' </summary>
    Public Sub PrintPayslip()
        On Error GoTo L1
        If (TPFormMain.LicenseType = TPFormMain.License_Type.DEMO_EXPIRED) Then
            MsgBox("Demo Expired. To activate TaxPro EnetrPrize contact Contoso Corp." & vbCrLf _
                       & "Ph: (000) 5550100(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        ElseIf TPFormMain.blnReadOnly And TPFormMain.blnAdminLevel = True Then
            Exit Sub
        End If

        If (TPFormMain.LicenseType = TPFormMain.License_Type.DEMO_EXPIRED) Then
            MsgBox("Authorisation Faild", MsgBoxStyle.OkOnly)
            Exit Sub
        End If


        ' The new SheetView is replaced at once by the grid's active sheet, so the PrintInfo
        ' changes below land on the live sheet and persist on it.
        Dim objSheet As New FarPoint.Win.Spread.SheetView
        Dim objSheet2 As FarPoint.Win.Spread.FpSpread
        If TPFormMain.blnCustomizePayslipVeltetra Then
            objSheet2 = sprPayslipOther
        Else
            objSheet2 = sprPayslip
        End If

        objSheet = objSheet2.ActiveSheet
        objSheet.PrintInfo.ShowShadows = False

        ' The entered margin is scaled by 5.67 and rounded, so 10 becomes CInt(56.7) = 57.
        objSheet.PrintInfo.Margin.Left = CInt(Val(txtLeftMargin.Text) * 5.67)
        objSheet.PrintInfo.Margin.Top = CInt(Val(txtTopMargin.Text) * 5.67)


        objSheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
        'Setting the Paper Size, Height and Width
        If cboPaperSize.SelectedIndex <> -1 Then
            ' The name, width and height of the chosen combo row rebuild a PaperSize, in the
            ' hundredths of an inch the printer reported.
            objSheet.PrintInfo.PaperSize = New System.Drawing.Printing.PaperSize(CStr(cboPaperSize.Items(cboPaperSize.SelectedIndex)(0)), CInt(Val(cboPaperSize.Items(cboPaperSize.SelectedIndex)(1))), CInt(Val(cboPaperSize.Items(cboPaperSize.SelectedIndex)(2))))
        Else
            With objSheet.PrintInfo
                ' With no selection, a fixed size of 827 by 1169 hundredths of an inch is used.
                .PaperSize = New System.Drawing.Printing.PaperSize(9, 827, 1169)
            End With
        End If
        objSheet.PrintInfo.ShowRowHeaders = False
        objSheet.PrintInfo.ShowColumnHeaders = False
        objSheet.PrintInfo.ZoomFactor = 1.0!
        ' Preview and the print dialog are both shown, so the preset printer name below is only a
        ' starting choice the user can change.
        objSheet.PrintInfo.Preview = True
        objSheet.PrintInfo.ShowPrintDialog = True
        objSheet.PrintInfo.JobName = "TaxPro"
        objSheet.PrintInfo.Printer = "PrimoPDF"
        ' Prints the active sheet only, by index, with the settings just placed on it.
        objSheet2.PrintSheet(objSheet2.ActiveSheetIndex)



L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmPaySlip - PrintPayslip", True)
        Resume L0
    End Sub
    ''' <summary>
    ''' Hides the row holding the active cell in the visible grid; the other grid is left unchanged.
    ''' </summary>
    Private Sub mnuHideRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHideRow.Click
        If TPFormMain.blnCustomizePayslipVeltetra Then
            sprPayslipOther.ActiveSheet.Rows(sprPayslipOther.ActiveSheet.ActiveRowIndex).Visible = False
        Else
            sprPayslip.ActiveSheet.Rows(sprPayslip.ActiveSheet.ActiveRowIndex).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unhides every row of the visible grid, not only rows hidden through the menu.
    ''' </summary>
    Private Sub mnuShowHiddenRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowHiddenRow.Click
        Dim intTotalofFPRows As Integer
        Dim intRow As Integer
        If TPFormMain.blnCustomizePayslipVeltetra Then
            intTotalofFPRows = sprPayslipOther.ActiveSheet.RowCount - 1
            For intRow = 0 To intTotalofFPRows
                sprPayslipOther.ActiveSheet.Rows(intRow).Visible = True
            Next
        Else
            intTotalofFPRows = sprPayslip.ActiveSheet.RowCount - 1
            For intRow = 0 To intTotalofFPRows
                sprPayslip.ActiveSheet.Rows(intRow).Visible = True
            Next
        End If
    End Sub
    'Browse the picture and Display the in Logo cell
    Private Sub mnuBrowseLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBrowseLogo.Click
        On Error GoTo L1
        Dim OFD As OpenFileDialog
        ' The image cell type is set on cell (0,0) before the picture is assigned, so the cell
        ' draws the picture instead of holding it as a plain value.
        Dim imgCellType As New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim strFileName As String
        imgCellType.Style = FarPoint.Win.RenderStyle.Normal
        imgCellType.TransparencyColor = System.Drawing.Color.Empty
        imgCellType.TransparencyTolerance = 0

        OFD = New OpenFileDialog
        OFD.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OFD.Filter = "All Picture File (*.JPG)|*.JPG;*.JPEG;*.JPE;*.JFIF|All Files (*.*)|*.*"
        ' Cancelling the dialog leaves the grid unchanged.
        If OFD.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            strFileName = OFD.FileName
        Else
            Exit Sub
        End If
        ' A file that is not an image makes FromFile raise an error, which L1 logs. GDI+ keeps the
        ' file locked while the image is in use.
        Dim imgPic As Image = System.Drawing.Image.FromFile(strFileName)
        If TPFormMain.blnCustomizePayslipVeltetra Then
            sprPayslipOther.ActiveSheet.Cells.Get(0, 0).CellType = imgCellType
            sprPayslipOther.ActiveSheet.Cells.Get(0, 0).Value = imgPic
        Else
            sprPayslip.ActiveSheet.Cells.Get(0, 0).CellType = imgCellType
            sprPayslip.ActiveSheet.Cells.Get(0, 0).Value = imgPic

        End If
L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmPaySlip - mnuBrowseLogo_Click", True)
        Resume L0
    End Sub

    ' Browse the authorised signature that Save stores and the payslips print
    Private Sub picPhotoPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPhotoPath.Click
        On Error GoTo L1
        Dim OFD As New OpenFileDialog
        OFD.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OFD.Filter = "All Picture File (*.JPG)|*.JPG;*.JPEG;*.JPE;*.JFIF|All Files (*.*)|*.*"
        If OFD.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The picture is held only in the control until Save encodes it into AuthorisedSignature;
        ' closing the form without saving discards it.
        picSignature.BackgroundImage = System.Drawing.Image.FromFile(OFD.FileName)
L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmPaySlip - picPhotoPath_Click", True)
        Resume L0
    End Sub

    Private Sub DeleteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem1.Click
        ' The next Save then writes NULL to AuthorisedSignature.
        picSignature.BackgroundImage = Nothing
    End Sub

    ''' <summary>
    ''' Builds a three-column table with one row for every paper size of every installed printer and
    ''' binds it to cboPaperSize. Load, Save and PrintPayslip read the columns by position: 0 name,
    ''' 1 width, 2 height.
    ''' </summary>
    Private Sub FillPaperCombo()
        'Filling PaperType and Paper Size
        On Error GoTo L1
        Dim objPrinter As System.Drawing.Printing.PrinterSettings
        Dim objPaper As System.Drawing.Printing.PaperSize
        Dim objPrinterName As System.Collections.IEnumerator
        Dim objPapers As System.Collections.IEnumerator

        'This line of code will clear out any previous items in the ComboBox.
        cboPaperSize.DataSource = Nothing
        ' The DataSource is cleared first because Items cannot be cleared while the combo is
        ' bound.
        cboPaperSize.Items.Clear()


        ' This line of code will populate the combo box with the name and dimensions
        ' of the various paper sizes your printer supports.
        objPrinter = New System.Drawing.Printing.PrinterSettings
        Dim dtPSize As New DataTable
        Dim Dr As DataRow
        Dim Dc As New DataColumn
        ' The columns are untyped, so they default to String; that is why width and height are
        ' stored with CStr and read back with Val.
        Dc = New DataColumn("PaperName")
        dtPSize.Columns.Add(Dc)
        Dc = New DataColumn("Width")
        dtPSize.Columns.Add(Dc)
        Dc = New DataColumn("Height")
        dtPSize.Columns.Add(Dc)
        objPrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters.GetEnumerator()
        While objPrinterName.MoveNext()
            ' We need to set the printer name
            objPrinter.PrinterName = CStr(objPrinterName.Current)
            ' We need to loop through the possible paper sizes.
            objPapers = objPrinter.PaperSizes.GetEnumerator()
            While objPapers.MoveNext()
                ' objPaper now represents the possible paper sizes.
                objPaper = CType(objPapers.Current, System.Drawing.Printing.PaperSize)
                Dr = dtPSize.NewRow
                Dr(0) = objPaper.PaperName
                Dr(1) = CStr(objPaper.Width)
                Dr(2) = CStr(objPaper.Height)
                dtPSize.Rows.Add(Dr)
            End While
        End While
        ' Binding happens after the table is full; DisplayMember shows only the name, while
        ' callers still index the width and height by position.
        cboPaperSize.DataSource = dtPSize
        cboPaperSize.DisplayMember = dtPSize.Columns(0).ColumnName
L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmMISReport-FillPaperCombo", True)
        Resume L0

    End Sub

End Class
