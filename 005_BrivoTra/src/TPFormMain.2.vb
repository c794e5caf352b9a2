' Holds the module-wide state that forms share: connection and registration strings, licence
' values, per-employee working tables and the datasets and adapters for pay, PF and settings data.
' It also keeps three small settings tables as XML files in the startup folder. Each AddUpdate or
' Save call rewrites the whole file, and a Create routine must first build the empty table,
' because the writers reach it as Tables(0). The remaining helpers reopen the shared SQL
' connection when it is closed or broken. They also print and edit spread controls, taking page,
' margin and paper choices from the print settings dialog after that dialog closes.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Globalization
Imports TeamNet.Data.FileExport
Partial Module TPFormMain
    Public strServerPassword As String = ""
    ''' <summary>
    ''' Built with useUserOverride False, so the machine's own regional customisations do not change
    ''' en-GB date and number formats wherever this culture is passed.
    ''' </summary>
    Public UK_Culture As Object = New CultureInfo("en-GB", False)
    Public strInstallationType As String = ""
    Public strSQLServerName As String = ""
    Public strUserID As String = ""
    Public strPassword As String = ""
    Public strRegConnectionString As String = ""
    Public strDatabaseVersion As String = ""
    Public strMajor As String = ""
    Public strMinor As String = ""
    Public DBVersion As String = ""
    Public RenewalDue As String = ""
    Public RenewalFirstCheckDate As String = ""

    Public adPayScale As New SqlDataAdapter
    Public PayScale As New DataSet
    Public YearRange As String = ""
    Public PayFY As String = ""

    Public strSpecialAll As String = ""
    Public strSpecialDeduction As String = ""
    Public strInFilePath As String = ""
    Public strOutFilePath As String = ""
    Public strErrorDirPath As String = ""
    Public strCINFilePath As String = ""
    Public strFVUVersion As String = ""
    Public strOrganisationCollection As String = ""

    Public strLoginUserName As String = ""
    Public PermittedDeductors As String = ""
    Public PermittedUserLevel As String = ""
    Public EmployeeStrength As Long = 0
    Public VisibleModules As String = ""
    Public strEmployeeStrength As String = ""
    Public adApplicableOrgList As New SqlDataAdapter
    Public adApplicableBranch As New SqlDataAdapter
    Public PermittedOrganisations As New DataSet
    Public PermittedBranch As New DataSet
    Public adFeatures As New SqlDataAdapter
    Public FeaturesCollection As New DataSet

    Public strFromPeriod As String = ""
    Public strToPeriod As String = ""
    Public ShiftDepartment As New DataSet
    Public adShift As New SqlDataAdapter
    Public strLockingComputerName As String = ""
    Public strLocationName As String = ""

    Public ApiProductName As String = "TaxPro Enterprize"
    Public LicenseTPCRN As String = ""
    Public LicenseMachineName As String = ""
    Public LicenseLocation As String = ""
    Public LicenseFY As String = ""
    Public LicenseUserId As String = ""
    Public LicenseSiteKey As String = ""
    Public LicensePWD As String = ""
    Public LicenseProductName As String = ""
    Public Features As New PrideTor.EnterPrizeLicenseFeatures
    Public blnRequireToCheckOnlineLicense As Boolean = False
    ''' <summary>
    ''' A fixed ceiling of 500 employees, set here and held for the licence checks that read it.
    ''' </summary>
    Public MaxEmployeeAllowedInDemo As Long = 500

    Public strRegisteredEmailID As String = ""
    Public strRegisteredFreeUser As String = ""
    Public strRegisteredMobileNo As String = ""
    Public strLastOTPReceived As String = ""
    Public strBulkAY As String = ""
    Public strPCname As String = ""
    Public struserDomainName As String = ""
    Public blnCalculateLeaveEncashmentDivisionBy30 As Boolean = False
    Public blnImportLoanDetailFromExcelTemplateFeature As Boolean = False
    Public blnImportAdvanceDetailFromExcelTemplateFeature As Boolean = False
    Public blnElClAutoCalculation As Boolean = False
    Public SqlCmd27A As New SqlCommand
    Public str27APath As String = ""
    Public strAssessementYear As String = ""
    Public dsPAN As New DataSet
    Public strCnTaxPorIconnect As String = ""
    Public strProductName As String = ""
    Public strSqlConnection As String = ""
    Public StrSql As String = ""
    Public strFVUPreparedFileName As String = ""
    Public strFVUErrorfile As String = ""
    Public strFVUFinalFile As String = ""
    Public strFVUPath As String = ""
    Public strFormToWork As String = ""
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 101 entries, 0 to 100; the same holds for the
    ''' other (100) tables below.
    ''' </summary>
    Public DeducteeChallanDetails(100) As ChallanDetailsOtherThanSalary
    Public blnEmployeeResidentialFrame As Boolean = False
    ''' <summary>
    ''' Declared with Dim rather than Public, so only code inside this module can read or set it.
    ''' </summary>
    Dim blnExemptDetailsChanged As Boolean = False
    Public sqlAdPayandLeaveStructure As New SqlDataAdapter
    Public sqldsPayandLeaveStructure As New DataSet
    Public blnClassPresent As Boolean = False
    Public blnStructurePresent As Boolean = False
    Public strCaryyForward As String = "False"
    Public sqlAdExemptionDetails As New SqlDataAdapter
    Public sqlAdPFStatus As New SqlDataAdapter
    Public sqlDSPFStatus As New DataSet
    Public sqlADPTSlab As New SqlDataAdapter
    Public sqlDSPTSlab As New DataSet
    Public strPFApllicable As String = ""
    Public strPFAccountNo As String = ""
    Public blnEmployeeLeft As Boolean = False
    Public blnESICApplicable As Boolean = False
    Public strComputerName As String = ""
    Public strStoredSiteKey As String = ""
    Public strLocation As String = ""
    Public blnNotValidate As Boolean = False
    Public strQuarter As String = ""
    Public strReturnType As String = ""

    Public strAssesseeName As String = ""

    Public strExemptSalaryIncomeName As String = ""
    Public blnOrgEligibleForPMGKY As Boolean = False
    Public strEmployeeName As String = ""
    Public strEmployerName As String = ""

    Public strReturnFormNo As String = ""
    Public strReturnQuarter As String = ""

    Public strOtherAY As String = ""
    Public strOtherMonth As String = ""

    Public intCopyCriteria As Integer = -1
    Public intSurchargeApplicable As Integer = -1
    Public strHeadOfficeName As String = ""
    Public intOfficeType As Integer = -1
    Public intHeadOfficeName As Integer = -1
    Public intTdsDeductionCriteria As Integer = 0
    Public intAllowanceExemptStatus As Integer = 0
    Public blnPFDetected As Boolean = False
    Public blnESICDetected As Boolean = False
    ''' <summary>
    ''' Upper bound 20 gives 21 slots.
    ''' </summary>
    Public PFComputingMonthList(20) As String
    Public strPFApplicable As String = ""
    Public blnPTSlabStored As Boolean = False
    ''' <summary>
    ''' Three slots, indices 0 to 2.
    ''' </summary>
    Public strFYList(2) As String
    Public strFinancialYear As String = ""
    Public strSalPeriod As String = ""
    Public strSalDate As String = ""
    Public strMonth As String = ""
    Public BranchName As String = ""
    Public strOtherInformation As String = ""
    Public strDeductorName As String = ""
    Public strLogoToshow As String = ""
    Public strEmployeeIDPrefix As String = ""
    Public strPayslipInstructions As String = ""
    Public strPaySlipFontName As String = ""
    Public strPayslipFontSize As String = ""
    ''' <summary>
    ''' Thirteen slots, indices 0 to 12, so a caller can index by month number 1 to 12 and leave
    ''' slot 0 unused.
    ''' </summary>
    Public MonthList(12) As String
    Public InvestmentOf80CCETable(100) As InvestmentOf80CCE
    Public Investment80GTable(100) As Investment80G
    Public IncomeTable(100) As Income
    Public IncomeHeadTable(100) As IncomeHeadList
    Public LICInvestmentTable(100) As LICInvestment
    Public InstallmentMonths(100) As Installmet
    Public DeductionTable(100) As Deduction
    Public EmpMonthlyIncome(12) As MonthlyIncome
    Public EmpMonthlyDeduction(12) As MonthlyDeduction
    Public SectionTable(100) As SectionDeductionDetails
    Public blnDeductorPFApplicable As Boolean = False
    Public LstEmployeePFVPFDeatails(100) As EmployeePFVPF
    Public intEmployeePFList As Integer = 0
    Public strChallanNo As String = ""
    Public strSectionCode As String = ""
    Public WagesList(50) As Wages
    Public sqlAdForm3A As New SqlDataAdapter
    Public dsForm3A As New DataSet
    Public sqlAdContribution As New SqlDataAdapter
    Public dsContribution As New DataSet
    Public blnCheckCertificate As Boolean = False
    Public blngeneratingCertificates As Boolean = False
    Public blnCertificatePrepared As Boolean = False
    Public bln27AGenerated As Boolean = False
    Public bln27EQCertificateGenerating As Boolean = False
    Public dsApplicationSetting As New DataSet
    Public dsDBChangeInfo As New DataSet
    Public dsPrintSettings As New DataSet

    ''' <summary>
    ''' Upserts one key in the settings table, then saves the whole dataset to XML. The settings
    ''' table must already exist, built by CreateApplicationSetting or loaded from the file. Column
    ''' order matters, because new rows are filled by position: index 0 for the name and index 1 for
    ''' the value.
    ''' </summary>
    Sub AddUpdateApplicationSetting(ByVal KeyName As String, ByVal KeyValue As String)
        Dim x As Int16
        With dsApplicationSetting.Tables(0)
            ' The row count taken before the add is the index the new row lands at. For example, 3
            ' existing rows put the new row at index 3.
            x = .Rows.Count
            If .Select("KeyName = '" & KeyName & "'").Length > 0 Then
                ' An existing key keeps its row; only its value is overwritten, so repeated calls
                ' never create duplicates.
                .Select("KeyName = '" & KeyName & "'")(0)("KeyValue") = KeyValue
            Else
                x = x
                .Rows.Add(.NewRow)
                .Rows.Item(x).Item(0) = KeyName
                .Rows.Item(x).Item(1) = KeyValue
            End If
        End With
        ' The file is rewritten on every call, update or insert, so the disk copy always matches
        ' the table in memory.
        dsApplicationSetting.WriteXml(Application.StartupPath & "\ApplicationSetting.xml")
    End Sub

    ''' <summary>
    ''' Records a schema-change entry, matched on all four fields at once, and persists the dataset.
    ''' When an identical entry already exists, the table is left as it is, but the XML file is
    ''' still rewritten.
    ''' </summary>
    Sub AddUpdateDBChangeInfo(ByVal TableName As String, ByVal TableAction As String, ByVal ColName As String, ByVal DataType As String)
        Dim x As Int16
        Dim dr As DataRow
        With dsDBChangeInfo.Tables(0)
            x = .Rows.Count
            ' A row counts as a duplicate only when table, action, column and type all match. For
            ' example, the same column with a different DataType is added as a new row.
            If .Select("TableName = '" & TableName & "' And TableAction ='" & TableAction & "' And ColName ='" & ColName & "' And DataType ='" & DataType & "'").Length > 0 Then

                dr = .Select("TableName = '" & TableName & "' And TableAction ='" & TableAction & "' And ColName ='" & ColName & "' And DataType ='" & DataType & "'")(0)
            Else
                x = x
                dr = .NewRow
                dr("TableName") = TableName
                dr("TableAction") = TableAction
                dr("ColName") = ColName
                dr("DataType") = DataType
                .Rows.Add(dr)
            End If
        End With
        dsDBChangeInfo.WriteXml(Application.StartupPath & "\DBChangesInfo.xml")
    End Sub

    ''' <summary>
    ''' Builds the two-column settings table and seeds it with the stored, still-encrypted
    ''' registration connection string. Calling it when dsApplicationSetting already holds a table
    ''' named ApplicationSetting makes Tables.Add throw, so callers use it only when no settings
    ''' were loaded.
    ''' </summary>
    Sub CreateApplicationSetting()
        Dim TableAS As New DataTable("ApplicationSetting")
        Dim Colum As DataColumn
        Colum = New DataColumn("KeyName")
        TableAS.Columns.Add(Colum)
        Colum = New DataColumn("KeyValue")
        TableAS.Columns.Add(Colum)
        dsApplicationSetting.Tables.Add(TableAS)
        ' The seed goes through the upsert, so the settings file is written as soon as the table
        ' exists.
        AddUpdateApplicationSetting("SQLConnectionString", strRegConnectionString)
    End Sub

    ''' <summary>
    ''' Creates the four-column change-log table and seeds it with a Test/Create row, which also
    ''' writes the DBChangesInfo XML file for the first time.
    ''' </summary>
    Sub CreateDBChangesInfo()
        Dim TableDBI As New DataTable("DBChangesInfo")
        Dim Colum As DataColumn
        Colum = New DataColumn("TableName")
        TableDBI.Columns.Add(Colum)
        Colum = New DataColumn("TableAction")
        TableDBI.Columns.Add(Colum)
        Colum = New DataColumn("ColName")
        TableDBI.Columns.Add(Colum)
        Colum = New DataColumn("DataType")
        TableDBI.Columns.Add(Colum)
        dsDBChangeInfo.Tables.Add(TableDBI)
        AddUpdateDBChangeInfo("Test", "Create", "", "")
    End Sub
    ''' <summary>
    ''' Replaces any print-settings tables with one empty table of five string columns, so the new
    ''' table is always Tables(0), the index that SavePrintSettings reads.
    ''' </summary>
    Sub CreatePrintingSettings()

        dsPrintSettings.Tables.Clear()
        Dim tPrintSettings As New DataTable("TPPrintSettings")
        tPrintSettings.Columns.AddRange(New DataColumn() {New DataColumn("ParentControl", System.Type.GetType("System.String")), New DataColumn("ChildSheet", System.Type.GetType("System.String")), New DataColumn("LeftMargin", System.Type.GetType("System.String")), New DataColumn("TopMatter", System.Type.GetType("System.String")), New DataColumn("BottomMatter", System.Type.GetType("System.String"))})
        dsPrintSettings.Tables.Add(tPrintSettings)
    End Sub
    ''' <summary>
    ''' Adds a print-settings row for a parent form and sheet pair the first time that pair is seen,
    ''' then writes the file. A pair that already has a row is left unchanged, so later edits in the
    ''' dialog are not stored here. When the XML file exists, dsPrintSettings must already hold the
    ''' loaded table, or the Tables(0) lookup fails.
    ''' </summary>
    Sub SavePrintSettings(ByVal strParentControl As String, ByVal strChildControl As String)
        Dim dr As DataRow
        Dim strTextSpread As String
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\TaxPro Print Control.xml") = False Then
            CreatePrintingSettings()
        End If
        If dsPrintSettings.Tables(0).Select("ParentControl='" & strParentControl & "' And ChildSheet='" & strChildControl & "'").Length <= 0 Then
            dr = dsPrintSettings.Tables(0).NewRow
            dr("ParentControl") = strParentControl
            dr("ChildSheet") = strChildControl
            ' The string column stores this as "10"; new rows always start with this left margin.
            dr("LeftMargin") = 10
            ' RichTextBox.SaveFile without a stream type writes RTF, so Text.txt holds the
            ' formatted text above the sheet. The same RTF is also stored in TopMatter.
            frmSheetPrintSettings.rtxtSheetAboveText.SaveFile(Application.StartupPath & "\Text.txt")
            strTextSpread = frmSheetPrintSettings.rtxtSheetAboveText.Rtf
            dr("TopMatter") = strTextSpread
            ' The text below the sheet is stored as plain text, so any formatting in it is lost,
            ' unlike TopMatter.
            dr("BottomMatter") = frmSheetPrintSettings.rtxtSheetBelowText.Text
            dsPrintSettings.Tables(0).Rows.Add(dr)
        End If
        dsPrintSettings.WriteXml(Application.StartupPath & "\TaxPro Print Control.xml")
    End Sub

    ''' <summary>
    ''' Maps a status caption to its stored code, 0 to 5. The match is exact and case-sensitive, so
    ''' any other text, including "To be Checked", skips every Case and returns the Integer default,
    ''' 0.
    ''' </summary>
    Public Function EncodeFormStatus(ByVal strFrmStatus As String) As Integer

        Select Case strFrmStatus
            Case "Ready to Print"
                Return 0
            Case "Printed"
                Return 1
            Case "To Be Checked"
                Return 2
            Case "Changes Required"
                Return 3
            Case "Information Awaited"
                Return 4
            Case "Copied"
                Return 5
        End Select
    End Function
    ''' <summary>
    ''' Reverse of EncodeFormStatus. There is no declared return type, so the result is an Object. A
    ''' code outside 0 to 5 returns Nothing. For example, 2 gives "To be Checked", with a lowercase
    ''' b.
    ''' </summary>
    Public Function DecodeFormStatus(ByVal intFrmStatus As Integer)
        Select Case intFrmStatus
            Case 0
                Return "Ready to Print"
            Case 1
                Return "Printed"
            Case 2
                Return "To be Checked"
            Case 3
                Return "Changes Required"
            Case 4
                Return "Information Awaited"
            Case 5
                Return "Copied"
        End Select

    End Function
    ''' <summary>
    ''' Walks up Parent links until it reaches a control whose parent is a Form, and writes that
    ''' form's Name into the ByRef ParentControl. Callers read the answer from that argument. The
    ''' return value is not set on any path. A control with no Form among its ancestors eventually
    ''' reaches a Nothing parent, and the Parent access then throws.
    ''' </summary>
    Public Function GetParentOfSheet(ByVal ChildControl As Control, ByRef ParentControl As String) As String
        If (TypeOf ChildControl.Parent Is Form) Then

            ParentControl = ChildControl.Parent.Name

        Else
            GetParentOfSheet(ChildControl.Parent, ParentControl)

        End If
    End Function

    ''' <summary>
    ''' Reopens the shared connection only when it is Closed or Broken, so an open connection is
    ''' left alone. The connection string is decrypted from the registration string once and cached
    ''' in strSqlConnection.
    ''' </summary>
    Public Sub CheckDatabaseConnection()
        Try
            If cnTpForms.State = ConnectionState.Broken Or cnTpForms.State = ConnectionState.Closed Then
                If String.IsNullOrEmpty(strSqlConnection) Then
                    strSqlConnection = DecryptString(strRegConnectionString)
                End If
                ' A new SqlConnection object replaces cnTpForms, so every other reference to the
                ' old object still sees it closed.
                cnTpForms = New SqlClient.SqlConnection(strSqlConnection)
                cnTpForms.Open()
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Prints the active sheet of a spread control using choices made in the print settings dialog.
    ''' The control must be a FpSpread, or the assignment below throws, and the Catch logs that
    ''' error. An expired demo licence or a cancelled dialog ends the call before anything prints.
    ''' </summary>
    Public Function PrintSpreadSheet(ByVal sprActiveCintrol As Control, Optional ByVal strSheetHeader As String = "", Optional ByVal strSheetFooter As String = "TaxPro EnterPrize")
        Dim sheetRptPrint As FarPoint.Win.Spread.SheetView
        Dim sprRptPrint As FarPoint.Win.Spread.FpSpread
        Dim rowCount As Integer
        Dim rowIncrement As Integer
        Try
            If (LicenseType = TPFormMain.License_Type.DEMO_EXPIRED) Then
                MsgBox("Authorisation Faild")
                Exit Function
            End If
            ' The flag is cleared before the dialog is shown, so only a cancel during this dialog
            ' can stop printing. The dialog is modal, so the flag is read after it closes.
            blnCancelprinting = False
            frmSheetPrintSettings.ShowDialog()
            frmSheetPrintSettings.BringToFront()
            If blnCancelprinting = True Then
                Exit Function
            End If
            sheetRptPrint = New FarPoint.Win.Spread.SheetView
            sprRptPrint = sprActiveCintrol
            sheetRptPrint = sprRptPrint.ActiveSheet
            sheetRptPrint.PrintInfo.ShowShadows = False

            sheetRptPrint.PrintInfo.Header = strSheetHeader
            sheetRptPrint.PrintInfo.Footer = strSheetFooter
            sheetRptPrint.PrintInfo.ShowBorder = True
            sheetRptPrint.PrintInfo.UseMax = True
            sheetRptPrint.PrintInfo.ShowColor = False
            ' Both margins take the entered number times 5.67. For example, a left margin of 10
            ' becomes 56.7. Val turns empty or non-numeric text into 0.
            sheetRptPrint.PrintInfo.Margin.Left = Val(frmSheetPrintSettings.txtLeftMargin.Text) * 5.67
            sheetRptPrint.PrintInfo.Margin.Top = Val(frmSheetPrintSettings.txtTopMargin.Text) * 5.67
            If frmSheetPrintSettings.optPotrate.Checked = True Then
                sheetRptPrint.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
            ElseIf frmSheetPrintSettings.optLandScape.Checked = True Then
                sheetRptPrint.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            End If
            ' With auto setting on, page type, range and paper size are left to the control's
            ' smart print. With it off, the page range and paper size from the dialog are applied.
            If frmSheetPrintSettings.chkUseAutoSetting.Checked = False Then
                If frmSheetPrintSettings.optPageRange.Checked = True Then
                    sheetRptPrint.PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.PageRange
                    sheetRptPrint.PrintInfo.PageStart = Val(frmSheetPrintSettings.txtPageFrom.Text)
                    sheetRptPrint.PrintInfo.PageEnd = Val(frmSheetPrintSettings.txtPageTo.Text)
                Else
                    sheetRptPrint.PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.All
                End If
                If (frmSheetPrintSettings.cboPaperSize.SelectedIndex <> -1) Then
                    ' The paper name comes from the first field of the selected combo item, and
                    ' the width and height from the text boxes. PaperSize takes those in
                    ' hundredths of an inch.
                    sheetRptPrint.PrintInfo.PaperSize = New System.Drawing.Printing.PaperSize(frmSheetPrintSettings.cboPaperSize.Items.Item(frmSheetPrintSettings.cboPaperSize.SelectedIndex)(0), Val(frmSheetPrintSettings.txtPaperWidth.Text), Val(frmSheetPrintSettings.txtPaperHeight.Text))
                Else
                    ' With no paper chosen, a fixed 827 by 1169 size is used.
                    sheetRptPrint.PrintInfo.PaperSize = New System.Drawing.Printing.PaperSize(9, 827, 1169)
                End If
            Else
                sheetRptPrint.PrintInfo.UseSmartPrint = True
            End If
            sheetRptPrint.PrintInfo.JobName = "TaxPro EnterPrize"
            sheetRptPrint.PrintInfo.Preview = True
            sheetRptPrint.PrintInfo.ShowPrintDialog = True
            If sprActiveCintrol.Name = "sprPaysheet" Then
                ' Breaks fall every 30 rows, stopping 30 rows short of the end. For example, 100
                ' rows give breaks at rows 30 and 60, but not at 90.
                For rowCount = 30 To sheetRptPrint.Rows.Count - 30 Step 30
                    sheetRptPrint.Rows(rowCount).PageBreak = True
                Next
            End If
            If sprActiveCintrol.Name = "fpSalarySheet" Then
                rowIncrement = 1
                ' The first break is at row 8, and each later one moves back by a growing offset:
                ' 16-1=15, 24-2=22, 32-3=29. After the first page, each page holds 7 rows.
                For rowCount = 8 To sheetRptPrint.Rows.Count Step 8
                    If rowCount = 8 Then
                        sheetRptPrint.Rows(rowCount).PageBreak = True
                    Else
                        sheetRptPrint.Rows(rowCount - rowIncrement).PageBreak = True
                        rowIncrement = rowIncrement + 1
                    End If
                Next
            End If
            ' Same paging as the salary sheet: a first page of 8 rows, then pages of 7.
            If sprActiveCintrol.Name = "sprMasterCumWagReg" Then
                rowIncrement = 1
                For rowCount = 8 To sheetRptPrint.Rows.Count Step 8
                    If rowCount = 8 Then
                        sheetRptPrint.Rows(rowCount).PageBreak = True
                    Else
                        sheetRptPrint.Rows(rowCount - rowIncrement).PageBreak = True
                        rowIncrement = rowIncrement + 1
                    End If
                Next
            End If
            sprRptPrint.PrintSheet(sprRptPrint.ActiveSheetIndex)
        Catch Ex As Exception
            Errors.LogError(Ex.Message, "PrintSpreadSheet", True)
        Finally
            ' Runs on every exit path, including errors, so the next print call starts with a
            ' cleared cancel flag.
            blnCancelprinting = False
        End Try
    End Function

    ''' <summary>
    ''' Makes the control background and the row header, column header and corner backgrounds of the
    ''' active sheet transparent, and sets the header text to black so it stays readable. Only the
    ''' active sheet is styled.
    ''' </summary>
    Public Function MakeSheetTransparent(ByVal ActiveSpread As Control)
        Dim sheetTransP As FarPoint.Win.Spread.SheetView
        Dim spreadTransP As FarPoint.Win.Spread.FpSpread
        sheetTransP = New FarPoint.Win.Spread.SheetView
        spreadTransP = ActiveSpread
        sheetTransP = spreadTransP.ActiveSheet
        spreadTransP.BackColor = Color.Transparent
        sheetTransP.RowHeader.DefaultStyle.BackColor = Color.Transparent
        sheetTransP.ColumnHeader.DefaultStyle.BackColor = Color.Transparent
        sheetTransP.SheetCornerStyle.BackColor = Color.Transparent
        sheetTransP.RowHeader.DefaultStyle.ForeColor = Color.Black
        sheetTransP.ColumnHeader.DefaultStyle.ForeColor = Color.Black
    End Function
    ''' <summary>
    ''' Inserts user-chosen blank rows at RowPosition and returns how many were asked for. Passing 0
    ''' means the sheet's active row is used, so row 0 cannot be chosen explicitly.
    ''' </summary>
    Public Function AddRowToSpread(ByVal ActiveSpread As Control, ByVal RowPosition As Integer) As Integer
        Dim spreadAddR As FarPoint.Win.Spread.FpSpread
        Dim intTotalRAdd As Integer
        spreadAddR = ActiveSpread
        If RowPosition = 0 Then
            RowPosition = spreadAddR.ActiveSheet.ActiveRowIndex
        End If
        ' Cancel or non-numeric input gives Val 0, so nothing is added and 0 is returned. An entry
        ' such as 2.6 is rounded to 3 when stored in the Integer.
        intTotalRAdd = Val(InputBox("Enter No. of Row(s) To Add.", "TaxPro EnterPrize", "1"))
        If intTotalRAdd >= 1 Then
            spreadAddR.ActiveSheet.Rows.Add(RowPosition, intTotalRAdd)
        End If
        Return intTotalRAdd
    End Function
    Public Function DeleteRowFromSpread(ByVal ActiveSpread As Control, ByVal RowPosition As Integer) As Integer
        Dim spreadDelR As FarPoint.Win.Spread.FpSpread
        Dim intTotalRDel As Integer
        spreadDelR = ActiveSpread
        ' Cancel or non-numeric input yields 0, so no rows are removed.
        intTotalRDel = Val(InputBox("Are you sure to delete following No. of Row(s).", "TaxPro EnterPrize", "1"))
        If intTotalRDel >= 1 Then
            spreadDelR.ActiveSheet.RemoveRows(RowPosition, intTotalRDel)
            ' The same number of blank rows is added back near the end, so the sheet's total row
            ' count is unchanged. For example, deleting 2 of 50 rows leaves 50.
            spreadDelR.ActiveSheet.Rows.Add(spreadDelR.ActiveSheet.RowCount - 1, intTotalRDel)
        End If
        Return intTotalRDel
    End Function
    ''' <summary>
    ''' Swaps the row with the one above it across columns from FromColumnPosition for ColumnCount
    ''' columns. It then rewrites column 1 as 1-based serial numbers. Row 0 is refused with a
    ''' message.
    ''' </summary>
    Public Sub MoveRowUpWithinSpread(ByVal ActiveSpread As Control, ByVal RowPosition As Integer, ByVal FromColumnPosition As Integer)
        Dim sprObjct As FarPoint.Win.Spread.FpSpread
        sprObjct = ActiveSpread

        If RowPosition = 0 Then
            MsgBox("You cannot move the row up further.", MsgBoxStyle.Information)
            Exit Sub
        Else
            sprObjct.ActiveSheet.SwapRange(RowPosition, FromColumnPosition, RowPosition - 1, FromColumnPosition, 1, sprObjct.ActiveSheet.ColumnCount, True)
            ' For example, moving row 3 up puts serial 3 in row 2 and serial 4 in row 3, so the
            ' numbering still follows the new order.
            sprObjct.ActiveSheet.Cells(RowPosition - 1, 1).Value = RowPosition
            sprObjct.ActiveSheet.Cells(RowPosition, 1).Value = RowPosition + 1
            ' The active cell follows the moved row to its new position, so repeated calls keep
            ' moving the same row upward.
            sprObjct.ActiveSheet.SetActiveCell(RowPosition - 1, FromColumnPosition)
            sprObjct.ActiveSheet.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' Mirror of MoveRowUpWithinSpread. The lower limit is the last non-empty row, not the last
    ''' row, so a row cannot be moved into the blank rows at the end.
    ''' </summary>
    Public Sub MoveRowDownWithinSpread(ByVal ActiveSpread As Control, ByVal RowPosition As Integer, ByVal FromColumnPosition As Integer)
        Dim sprObjct As FarPoint.Win.Spread.FpSpread
        sprObjct = ActiveSpread
        If RowPosition = sprObjct.ActiveSheet.NonEmptyRowCount - 1 Then
            MsgBox("You cannot move the row down further.", MsgBoxStyle.Information)
            Exit Sub
        Else
            sprObjct.ActiveSheet.SwapRange(RowPosition, FromColumnPosition, RowPosition + 1, FromColumnPosition, 1, sprObjct.ActiveSheet.ColumnCount, True)
            sprObjct.ActiveSheet.Cells(RowPosition + 1, FromColumnPosition).Value = RowPosition
            sprObjct.ActiveSheet.Cells(RowPosition, FromColumnPosition).Value = RowPosition + 1
            sprObjct.ActiveSheet.SetActiveCell(RowPosition, FromColumnPosition)
            sprObjct.ActiveSheet.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' Appends the fixed income-head captions to the list box without clearing it, so calling it
    ''' twice duplicates every entry. It also sets strPredifinedIncomeList to a comma-separated
    ''' string of single-quoted names.
    ''' </summary>
    Public Sub LoanIncomeHeadList(ByVal lstMyList As ListBox)
        lstMyList.Items.Add("Basic Pay*")
        lstMyList.Items.Add("Grade Pay")
        lstMyList.Items.Add("Transport Allowance")
        lstMyList.Items.Add("HRA")
        lstMyList.Items.Add("Dearness Allowance")
        lstMyList.Items.Add("Conveyance Allowance")
        lstMyList.Items.Add("Bonus")
        lstMyList.Items.Add("Commission")
        lstMyList.Items.Add("City Compensatory Allowance")
        lstMyList.Items.Add("Children Education Allowance")
        lstMyList.Items.Add("Children Hostel Expenditure Allowance")
        lstMyList.Items.Add("Counter-insurgency Allowance")
        lstMyList.Items.Add("Entertainment Allowance")
        lstMyList.Items.Add("Fixed Medical Allowance")
        lstMyList.Items.Add("Flexible Benefits")
        lstMyList.Items.Add("Highly Active Field Area Allowance")
        lstMyList.Items.Add("Island Duty Allowance")
        lstMyList.Items.Add("Lunch/Tiffin Allowance")
        lstMyList.Items.Add("Transport Duty (monthly) Allowance")
        lstMyList.Items.Add("Underground Allowance")
        lstMyList.Items.Add("Special Compensatory Allowance")
        lstMyList.Items.Add("Compensatory Field Area Allowance")
        lstMyList.Items.Add("Compensatory Modified Field Area Allowance")
        lstMyList.Items.Add("High altitude (uncongenial climate) Allowance")
        lstMyList.Items.Add("Arrears")
        lstMyList.Items.Add("Other (Specify)")
        strPredifinedIncomeList = "'Basic Pay*','HRA','Dearness Allowance','Conveyance Allowance','Bonus','Commission','City Compensatory Allowance','Children Education Allowance','Counter-insurgency Allowance','Entertainment Allowance','Fixed Medical Allowance','Highly Active Field Area Allowance','Island Duty Allowance','Lunch/Tiffin Allowance','Transport Duty (monthly) Allowance','Underground Allowance,Special Compensatory Allowance','Compensatory Modified Field Area Allowance','High altitude (uncongenial climate) Allowance','Arrears'"
    End Sub

    ''' <summary>
    ''' The week start the year range gives (SUN, MON ... SAT) as intWeekstartFrom counts it, Sunday = 0; a range
    ''' with none starts on Monday, as its readers take it.
    ''' </summary>
    Public Function WeekDayNumber(ByVal strWeekStartFrom As String) As Integer
        ' The input is trimmed and upper-cased, and only its first three letters are compared. For
        ' example, " monday" gives MON, which is 1, and "Thursday" gives THU, which is 4.
        Dim intDay As Integer = Array.IndexOf(New String() {"SUN", "MON", "TUE", "WED", "THU", "FRI", "SAT"}, UCase(Strings.Left(Trim(strWeekStartFrom), 3)))
        ' An empty or unmatched value, such as "XYZ", gives -1 from IndexOf and returns 1.
        Return IIf(intDay = -1, 1, intDay)
    End Function

End Module
