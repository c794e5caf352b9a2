Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

Imports CrystalDecisions.Shared

''' <summary>
''' Holds one register's certificate list in dsCertificates and a distinct view of it in the grid.
''' The period combo rebuilds both, and for FORM16A the section combo does too. The preview, export
''' and selected-preview commands then copy grid rows into staging tables, which a report reads
''' through its own database connection. intCertificateRegister picks the query and the print path,
''' and only Form16Anew and Form16new have a print path here.
''' </summary>
Public Class frmBulk16AForm

    ''' <summary>
    ''' strAY is the assessment year text, such as "2014-15", and strFY is the financial year as
    ''' "YYYY-YYYY". Load sets both for Form16new, only strFY for Form16Anew, and neither for the
    ''' other registers. The period, query and print code take the two years with Left and Right of
    ''' four characters, so strFY must keep that shape.
    ''' </summary>
    Dim strFY, strAY As String

    ''' <summary>
    ''' Adapter for the last certificate query. Each load sets it to Nothing and builds a new one
    ''' for the chosen register.
    ''' </summary>
    Dim adCertificates As New SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Holds the "Certificates" table with every row the query returns, which for the joined
    ''' queries means several rows per certificate. The print methods look up a certificate's rows
    ''' in Tables(0) by FormSrNo or SrNo, and the command handlers test Tables(0).Rows.Count before
    ''' printing.
    ''' </summary>
    Dim dsCertificates As New DataSet

    ''' <summary>
    ''' Distinct list of certificates bound to the grid. Its column order decides which grid cell
    ''' the print methods read as the name, the serial number and the PAN.
    ''' </summary>
    Dim dtCertificateList As New DataTable
    ''' <summary>
    ''' Distinct section codes with an "ALL" row at index 0, bound to cboSectionCode for the FORM16A
    ''' register.
    ''' </summary>
    Dim dtSectionList As New DataTable

    ''' <summary>
    ''' Row index used as the loop variable by both print methods. Because it is a form field and
    ''' not a local, it keeps its last value after a loop ends.
    ''' </summary>
    Dim I As Integer

    ''' <summary>
    ''' Filter text of the form "SrNo='...'", built for each grid row in PrintForm16Anew and passed
    ''' to DataTable.Select.
    ''' </summary>
    Dim strFilter As String

    ''' <summary>
    ''' True only while cboPeriod_SelectedIndexChanged is rebuilding the lists.
    ''' cboSectionCode_SelectedIndexChanged reads it and returns early while it is set.
    ''' </summary>
    Dim blnCertificateLoading As Boolean

    ''' <summary>
    ''' Chooses the print path. True makes the print methods write one PDF per certificate to a
    ''' chosen folder, and False builds one preview of all chosen certificates. The export handler
    ''' sets it and resets it on exit, and both preview handlers set it to False.
    ''' </summary>
    Dim blnExportCertificate As Boolean

    ''' <summary>
    ''' Applies the theme, shows the deductor's name, and sets strFY and strAY for the register. The
    ''' period handler builds its dates from strFY, so these values must be in place before a period
    ''' is chosen.
    ''' </summary>
    Private Sub frmBulk16AForm_Load(sender As Object,
                                    e As EventArgs) Handles MyBase.Load
        'To apply color theme
        If blnApplyColorTheme = True Then
            ' The theme images are taken from another form's controls, not from this form's
            ' resources.
            Me.Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Me.Panel1.BackgroundImageLayout = ImageLayout.Stretch

            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch
        End If

        ' A single "&" in a Label marks a mnemonic, so it is doubled to show a literal ampersand.
        lblDeductorName.Text = Replace(frmOrganisationIndex.txtFirstName.Text + Space(1) + frmOrganisationIndex.txtMiddleName.Text + Space(1) + frmOrganisationIndex.txtLastName.Text.ToString, "&", "&&")

        ' For Form16new the assessment year comes from the Form 16 screen's combo, and the
        ' financial year is derived from it. For Form16Anew the financial year is read directly
        ' from the organisation screen.
        If intCertificateRegister = CERTIFICATEREGISTER.Form16new Then
            strAY = frmForm16New.cboAssessmentYear.Text
            ' For example, strAY "2014-15" gives Left = "2014" and strFY = "2013-2014".
            ' Convert.ToInt16 throws if the first four characters are not digits.
            strFY = (Convert.ToInt16(Microsoft.VisualBasic.Left(strAY, 4)) - 1).ToString & "-" & Microsoft.VisualBasic.Left(strAY, 4)
            ' Clearing removes every item the designer supplied, so the quarter, month and Custom
            ' indexes of the period handler are not offered for this register.
            cboPeriod.Items.Clear()
            ' Only "Annual" is offered for this register. With a single item, the index is both 0
            ' and Items.Count - 1. Case 0 is tested first, so this selection takes the full
            ' financial year, not the custom branch.
            cboPeriod.Items.Add("Annual")
        ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16Anew Then
            ' This text must already have the "YYYY-YYYY" shape, because later code takes its
            ' first and last four characters as the two years.
            strFY = frmOrganisationIndex.cboFinancialYear.Text
        End If
    End Sub


    ''' <summary>
    ''' The form opens as a child of the main MDI window.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Resets the list and turns the chosen period into dates in mskPeriodFrom and mskPeriodTo.
    ''' When both are dates, it runs the current register's query into dsCertificates and binds the
    ''' distinct list to the grid. The FORM16A branch also rebuilds the section combo. Everything
    ''' the print commands read later comes from this load.
    ''' </summary>
    Private Sub cboPeriod_SelectedIndexChanged(sender As Object,
                                               e As EventArgs) Handles cboPeriod.SelectedIndexChanged

        Dim strDateFrom As String

        Dim strArrField() As String
        Try
            Cursor = Cursors.WaitCursor

            ' Rebinding cboSectionCode below raises its SelectedIndexChanged. This flag makes that
            ' handler return without reloading, and Finally clears it.
            blnCertificateLoading = True

            ' The old adapter is dropped. Each register branch below creates a new one for its own
            ' query.
            adCertificates = Nothing
            ' DataSet.Clear removes rows but keeps the "Certificates" table. Later Fill calls
            ' reuse it, and Tables(0) stays valid for the button checks.
            dsCertificates.Clear()

            ' When the grid is bound to this table, clearing it empties the visible list even if
            ' no query runs afterwards.
            dtCertificateList.Clear()

            ' Setting RowCount to 0 and then back to 20 blanks the grid and restores 20 empty
            ' rows.
            sprPartname_Sheet1.RowCount = 0
            sprPartname_Sheet1.RowCount = 20

            ' Both boxes start disabled. Only the Custom case enables them for typing.
            mskPeriodFrom.Enabled = False
            mskPeriodTo.Enabled = False

            ' The DataSource must be removed first, because Items.Clear throws while a combo box
            ' is data-bound.
            cboSectionCode.DataSource = Nothing
            cboSectionCode.Items.Clear()

            ' Exit Sub inside the Try still runs Finally, so the flag and the cursor are reset.
            If cboPeriod.SelectedIndex = -1 Then Exit Sub

            ' The items are in this order: 0 Annual, 1 to 4 Q1 to Q4, 5 to 16 APR to MAR, and 17
            ' Custom. Cases are tested in order, so Custom is matched before Case Else takes the
            ' months.
            Select Case cboPeriod.SelectedIndex
                ' For example, "2013-2014" gives 01/04/2013 to 31/03/2014.
                Case 0
                    ' Financial Year

                    mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(strFY, 4)
                    mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(strFY, 4)
                ' Q1 to Q3 fall in the first year of strFY. For example, Q2 of "2013-2014" gives
                ' 01/07/2013 to 30/09/2013.
                Case 1
                    ' Q1
                    mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(strFY, 4)
                    mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(strFY, 4)

                Case 2
                    ' Q2
                    mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(strFY, 4)
                    mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(strFY, 4)

                Case 3
                    ' Q3
                    mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(strFY, 4)
                    mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(strFY, 4)

                ' Q4 is January to March, so it uses the second year of strFY.
                Case 4
                    ' Q4
                    mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(strFY, 4)
                    mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(strFY, 4)

                ' This index is computed from the item count, so Custom is found only while it
                ' stays the last item in the combo.
                Case cboPeriod.Items.Count - 1
                    ' Custom Date
                    mskPeriodFrom.Text = ""
                    mskPeriodTo.Text = ""

                    mskPeriodFrom.Enabled = True
                    mskPeriodTo.Enabled = True

                    mskPeriodFrom.Focus()

                Case Else

                    ' JAN, FEB and MAR (index 14 to 16) fall in the second calendar year of the
                    ' financial year. For example, FEB in "2013-2014" gives "01/FEB/2014".
                    ' Period To is the last day of that month, 28/02/2014.
                    If cboPeriod.SelectedIndex >= 14 Then
                        ' for Jan-Mar FY
                        strDateFrom = "01/" & cboPeriod.Text & "/" & Microsoft.VisualBasic.Right(strFY, 4)

                        ' DateValue parses the month name and writes the date back using the
                        ' current culture.
                        mskPeriodFrom.Text = DateValue(strDateFrom).ToString
                        mskPeriodTo.Text = DateValue(strDateFrom).AddMonths(1).AddDays(-1).ToString

                    Else
                        ' for Apr-Dec FY
                        strDateFrom = "01/" & cboPeriod.Text & "/" & Microsoft.VisualBasic.Left(strFY, 4)

                        mskPeriodFrom.Text = DateValue(strDateFrom).ToString
                        mskPeriodTo.Text = DateValue(strDateFrom).AddMonths(1).AddDays(-1).ToString

                    End If

            End Select

            ' A query runs only when both boxes hold dates. Otherwise the grid stays empty and
            ' dsCertificates keeps no rows.
            If IsDate(mskPeriodFrom.Text) = False Then Exit Sub

            If IsDate(mskPeriodTo.Text) = False Then Exit Sub


            ' Each branch fills the same "Certificates" table, but with a different query,
            ' different list columns and a different grid layout.
            If intCertificateRegister = CERTIFICATEREGISTER.FORM16A Then

                ' The AY stored here is the second year of the FY. For example, "2013-2014"
                ' matches AY '2014', which is the same value the other registers take from
                ' Left(strAY, 4). PeriodFrom and PeriodTo are stored as dd/mm/yyyy text (style
                ' 103) and are compared against MM/dd/yyyy literals.
                StrSql = "Select *,B.* From [Form No 16A] INNER JOIN " & _
                         " (Select FormSrNo As TDSFromNo,DateOfPayment,AmountPaid,DateCG,ChallanNo, BSRCode,TDS,Surcharge," & _
                         "EducationCess,Interest,Other,TotalTaxDeposited,ChequeDDNo, DateOfDeduction From [Form 16A TDS] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " " & _
                         " And AY='" & Microsoft.VisualBasic.Right(strFY, 4) & "') B On " & _
                         " FormSrNo=B.TDSFromNo Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Right(strFY, 4) & "' And Convert(DATETIME ,PeriodFrom,103)>='" & Format(DateValue(mskPeriodFrom.Text), "MM/dd/yyyy") & "' And Convert(DATETIME,PeriodTo,103)<='" & Format(DateValue(mskPeriodTo.Text), "MM/dd/yyyy") & "' Order By PayeeName"
                ' The deductor number, the year and both dates are written into this query text,
                ' so it has no parameters.
                adCertificates = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                adCertificates.Fill(dsCertificates, "Certificates")

                strArrField = {"PayeeName", _
                              "SectionCode", _
                              "Quarter", _
                              "FormSrNo"}
                ' The join gives one row per TDS line of each form. ToTable with distinct = True
                ' collapses these to one list row per certificate.
                dtCertificateList = dsCertificates.Tables(0).DefaultView.ToTable(True, strArrField)

                ' Section codes are taken from all fetched rows, so the combo offers only the
                ' sections present in the chosen period.
                dtSectionList = dsCertificates.Tables(0).DefaultView.ToTable(True, "SectionCode")

                ' The "ALL" row is made from the new table's schema, and its single column takes
                ' the text.
                Dim dr As DataRow = dtSectionList.NewRow

                dr(0) = "ALL"

                ' "ALL" sits at index 0. cboSectionCode_SelectedIndexChanged treats index 0 or -1
                ' as no section filter.
                dtSectionList.Rows.InsertAt(dr, 0)

                ' Binding selects the first item, "ALL", so the list below starts without a
                ' section filter.
                cboSectionCode.DataSource = dtSectionList
                ' DisplayMember names the only column, so cboSectionCode.Text returns the section
                ' code itself. The section handler passes that text as @SectionCode.
                cboSectionCode.DisplayMember = dtSectionList.Columns(0).ColumnName

                sprPartname_Sheet1.DataSource = dtCertificateList

                sprPartname_Sheet1.DataSource = dtCertificateList
                ' Widths are set for the name, section and quarter columns. FormSrNo, the fourth
                ' column, keeps its default width and stays visible.
                sprPartname_Sheet1.Columns(0).Width = 428
                sprPartname_Sheet1.Columns(1).Width = 121
                sprPartname_Sheet1.Columns(2).Width = 113

            ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16Corporate Then
                ' The LEFT JOIN keeps certificates that have no TDS rows. Such a certificate still
                ' gives one row, with nulls in the TDS columns.
                StrSql = "Select *,B.* From [FormNo16 Corporate] LEFT JOIN " & _
                         " (Select FormSrNo As TDSFormSrNo,TDS As SalTDS,Surcharge As SalSC,EducationCess as SalEC,TotalTaxDeposited as SalTotalTDS,ChqNo,BankBranchCode,DateOfChallan,ChallanNo  From [Form No 16 TDS] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY) B On " & _
                         " FormSrNo=B.TDSFormSrNo Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY Order By EmployeeName"

                adCertificates = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                ' One @AY parameter serves both places it appears in the query text. It takes the
                ' first four characters of strAY.
                adCertificates.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strAY, 4))
                adCertificates.Fill(dsCertificates, "Certificates")

                strArrField = {"EmployeeName", _
                               "FormSrNo", _
                               "PAN"}
                ' Column order matters. PrintForm16new reads Cells(I, 0) as the name, Cells(I, 1)
                ' as FormSrNo and Cells(I, 2) as PAN. Column 1 is hidden but must stay in second
                ' place.
                dtCertificateList = dsCertificates.Tables(0).DefaultView.ToTable(True, strArrField)

                ' default add section as ALL to Bonafide requirements 
                cboSectionCode.Items.Add("ALL")

                sprPartname_Sheet1.DataSource = dtCertificateList
                sprPartname_Sheet1.Columns(0).Width = 662
                ' FormSrNo is hidden but stays in the bound table, so the print code can still
                ' read it from grid cell 1.
                sprPartname_Sheet1.Columns(1).Visible = False

            ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16Anew Then


                ' This register is filtered only by deductor, not by the chosen period.
                StrSql = "select * from [FormNo16New] where DeductorId = " & CStr(intDeductorId) & ""
                adCertificates = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                adCertificates.Fill(dsCertificates, "Certificates")

                ' Taking distinct values of name and SrNo gives one list row per record.
                strArrField = {"DeducteeName",
                               "SrNo"}
                ' PrintForm16Anew reads Cells(I, 1) as SrNo to find the source row, so SrNo must
                ' stay the second column.
                dtCertificateList = dsCertificates.Tables(0).DefaultView.ToTable(True, strArrField)

                ' default add section as ALL to Bonafide requirements 
                cboSectionCode.Items.Add("ALL")

                sprPartname_Sheet1.DataSource = dtCertificateList
                sprPartname_Sheet1.Columns(0).Width = 662
                sprPartname_Sheet1.Columns(1).Visible = False


            ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16new Then

                ' The summary TDS rows are joined per certificate, so a certificate with four
                ' quarter rows appears four times in dsCertificates. The inner FormSrNo is renamed
                ' TDSFormsrno to keep it apart from the certificate's own FormSrNo.
                StrSql = "Select *,B.* From [FormNo16NewCorp] LEFT JOIN " & _
                         " (Select FormSrNo as TDSFormsrno,Quarter,ReceiptNoOFOrigTDS,AmtOfTaxDeduc,AmtOfTaxDeposit" & _
                         " From [FormNo16NewSummTDS] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY) B On " & _
                         " FormSrNo=B.TDSFormsrno Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY Order By EmployeeName"

                adCertificates = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                adCertificates.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strAY, 4))
                adCertificates.Fill(dsCertificates, "Certificates")

                strArrField = {"EmployeeName", _
                               "FormSrNo", _
                               "PAN"}
                ' The distinct list collapses the quarter rows to one row per employee
                ' certificate. PAN is kept because the export uses it in the file name.
                dtCertificateList = dsCertificates.Tables(0).DefaultView.ToTable(True, strArrField)

                ' default add section as ALL to Bonafide requirements 
                cboSectionCode.Items.Add("ALL")

                sprPartname_Sheet1.DataSource = dtCertificateList
                sprPartname_Sheet1.Columns(0).Width = 662
                ' Hiding FormSrNo keeps it readable as Cells(I, 1) while the name takes the
                ' visible width.
                sprPartname_Sheet1.Columns(1).Visible = False

            End If

        Catch Ex As Exception
            ' The error is logged and the handler ends. Anything already filled stays in the
            ' lists.
            LogError(Ex.Message, "cboPeriod_SelectedIndexChanged", True)
        Finally
            ' Finally runs on every exit, including each Exit Sub above. It clears the shared
            ' command objects, drops the loading flag and restores the cursor.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            blnCertificateLoading = False
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Previews every listed certificate of the current register in one report. Only Form16Anew and
    ''' Form16new have a print path, and for any other register the handler just resets the cursor.
    ''' </summary>
    Private Sub cmdBulPreviewPrint_Click(sender As System.Object,
                                         e As System.EventArgs) Handles cmdBulPreviewPrint.Click
        ' This handler stays active while the print methods run. An error inside them that they do
        ' not handle themselves is logged here.
        On Error GoTo L1
        Cursor = Cursors.WaitCursor

        ' Tables(0) exists only after a period has been loaded once. Before that, this line raises
        ' an error that the L1 handler logs.
        If dsCertificates.Tables(0).Rows.Count = 0 Then
            MsgBox("No certificates found for selected criteria.", MsgBoxStyle.Information)
            GoTo L0
        End If

        ' False makes PrintForm16Anew and PrintForm16new preview instead of export.
        blnExportCertificate = False

        If intCertificateRegister = CERTIFICATEREGISTER.Form16Anew Then
            PrintForm16Anew()

        ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16new Then
            PrintForm16new()
        End If
' Shared exit point, reached by falling through, by GoTo and by Resume from L1.
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "frmBulk16AForm - cmdBulPreviewPrint_Click", True)
        ' Resume clears the error and continues at L0, so cleanup also runs after a logged error.
        Resume L0
    End Sub

    ''' <summary>
    ''' The Select * below only returns AmtInWords once the column exists in the table. Adding it
    ''' here lets the staging rows carry the amount in words. When the column already exists the
    ''' ALTER fails, and On Error Resume Next ignores that failure.
    ''' </summary>
    Private Sub UpdateNewField()
        On Error Resume Next

        StrSql = "Alter table [ReportSalaryDetailsForm16new] Add [AmtInWords] [nvarchar](max) NULL"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' A timeout of 0 lets the command wait without limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()


    End Sub

    ''' <summary>
    ''' Builds Form 16 certificates from the grid rows. It reads the source tables for the deductor
    ''' and year once, empties the staging tables, and then copies salary, deduction and TDS rows
    ''' for each chosen grid row into in-memory staging tables. In export mode each certificate is
    ''' saved, exported to its own PDF and deleted again before the next row. In preview mode all
    ''' rows are saved after the loop and one report shows them. With blnSelected set, only the
    ''' active row is used.
    ''' </summary>
    Private Sub PrintForm16new(Optional blnSelected As Boolean = False)
        On Error GoTo L1
        Cursor = Cursors.WaitCursor

        ' Leaving here skips L0. The calling handler resets the cursor itself.
        If sprPartname_Sheet1.NonEmptyRowCount = 0 Then Exit Sub

        Dim adReportUnderSection As New SqlClient.SqlDataAdapter
        Dim adReportOtherDeduction As New SqlClient.SqlDataAdapter
        Dim adForm16Basic As New SqlClient.SqlDataAdapter
        Dim adChpaterVIDeduction As New SqlClient.SqlDataAdapter
        Dim adInvestment As New SqlClient.SqlDataAdapter
        Dim adTds As New SqlClient.SqlDataAdapter
        Dim adRepBINTds As New SqlClient.SqlDataAdapter
        Dim adRepCINTds As New SqlClient.SqlDataAdapter

        Dim dtReportUnderSection As New DataTable
        Dim dtReportOtherDeduction As New DataTable
        Dim dtForm16Basic As New DataTable
        Dim dtChpaterVIDeduction As New DataTable
        Dim dtInvestment As New DataTable
        Dim dtTds As New DataTable
        Dim dtRepBINTds As New DataTable
        Dim dtRepCINTds As New DataTable

        Dim dsUnderSection10 As New DataSet
        Dim dsOtherDeduction10 As New DataSet
        Dim dsReportUnderSection As New DataSet
        Dim dsReportOtherDeduction As New DataSet
        Dim dsForm16Basic As New DataSet
        Dim dsOtherDeduction As New DataSet
        Dim dsTdsBIN As New DataSet
        Dim dsTdsCIN As New DataSet

        Dim drSalary, ReportnewOtherDeduction, ReportNewInvestment, dRinsert, drNewBIN, drNewCIN, dr10, dr11 As DataRow

        Dim intEmp, intEmp1, intBIN, intCIN, intInvest, intOtherDed As Integer

        Dim strDeductorType As String

        Dim strfilter1 As String

        Dim oRpt As FormNo16

        Dim intAuthenticationMode As Integer

        Dim strSelectedFolderName As String = ""

        Dim FileName As String

        Dim strSQLServerUserName, strSQLServerPassword As String

        Dim strQuery As String

        ' The folder is requested first, so no database work happens when the user cancels.
        If blnExportCertificate = True Then

            Dim selFolder As New FolderBrowserDialog

            ' Cancelling returns before any staging table is touched.
            If selFolder.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            strSelectedFolderName = selFolder.SelectedPath

        End If


        ' The deductor's type is read from the authority table for the current deductor number.
        strQuery = "select DeductorType from [TDS Authority Details]" & _
                   " where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " "

        sqlCmdTPForms = New SqlClient.SqlCommand(strQuery, cnTpForms)
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

        If sqlReaderTPForms.HasRows = True Then

            ' If several authority rows match, the last one read wins.
            While sqlReaderTPForms.Read

                ' CStr throws on a null value, and L1 then logs the error.
                strDeductorType = CStr(sqlReaderTPForms.Item(0))

            End While

        End If

        ' The reader must be closed before the next command runs on cnTpForms. A connection with
        ' an open reader cannot run another command unless multiple active result sets are
        ' enabled.
        sqlReaderTPForms.Close()

        ' This must run before the staging tables are read, so the filled schema includes
        ' AmtInWords.
        UpdateNewField() 'Update extra field in database

        ' Mode 1 connects the report with integrated security. Any other value uses the stored
        ' user name and password.
        intAuthenticationMode = CInt(Val(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "AuthenticationMode")))

        ' The user name and password are read in every case, but they are used only when the mode
        ' is not 1.
        strSQLServerUserName = DecryptString(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "UserName"))

        strSQLServerPassword = DecryptString(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "Password"))


        ''For apply filter data
        StrSql = "Select * From [FormNo16newChapVIADeduction] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"

        Dim adChapterViaDeduction As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adChapterViaDeduction.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strAY, 4))

        adChapterViaDeduction.Fill(dsOtherDeduction, "DeductionDetails")


        ' The staging tables are emptied before the batch starts, so they hold only rows written
        ' by this run.
        StrSql = "Delete From [ReportSalaryDetailsForm16new]"

        StrSql = StrSql & vbNewLine & "Delete From [ReportForm16newInvestment]"

        StrSql = StrSql & vbNewLine & "Delete From [ReportForm16newOtherDeductions]"
        StrSql = StrSql & vbNewLine & "Delete From [ReportForm16newTdsSumm]"

        StrSql = StrSql & vbNewLine & "Delete From [ReportForm16newTdsBIN]"

        StrSql = StrSql & vbNewLine & "Delete From [ReportForm16newTdsCIN]"

        StrSql = StrSql & vbNewLine & "Delete From [ReportForm16DedUnderSection10]"

        StrSql = StrSql & vbNewLine & "Delete From [ReportForm16OtherDeduction]"

        ' The eight DELETE statements go to the server as one batch in a single command.
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()

        ' The Select * reads one table, which lets SqlCommandBuilder derive the INSERT that Update
        ' uses later. Because the table was just emptied, only the schema comes back.
        StrSql = "Select * From [ReportSalaryDetailsForm16new]"
        adForm16Basic = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)

        ' Six staging tables share dsForm16Basic, and each is filled by its own adapter. Each
        ' later Update must therefore name the table that its adapter owns.
        adForm16Basic.Fill(dsForm16Basic, "Form16Basic")

        dtForm16Basic = dsForm16Basic.Tables("Form16Basic")

        StrSql = "Select * From [ReportForm16newInvestment]"

        adInvestment = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adInvestment.Fill(dsForm16Basic, "Investment")

        dtInvestment = dsForm16Basic.Tables("Investment")

        StrSql = "Select * From [ReportForm16newOtherDeductions]"

        adChpaterVIDeduction = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adChpaterVIDeduction.Fill(dsForm16Basic, "ChpaterVIDeduction")

        dtChpaterVIDeduction = dsForm16Basic.Tables("ChpaterVIDeduction")

        StrSql = "Select * From [ReportForm16newTdsSumm]"

        adTds = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adTds.Fill(dsForm16Basic, "TDS")

        dtTds = dsForm16Basic.Tables("TDS")

        StrSql = "Select * From [ReportForm16newTdsBIN]"

        adRepBINTds = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adRepBINTds.Fill(dsForm16Basic, "RepBINTDS")

        dtRepBINTds = dsForm16Basic.Tables("RepBINTDS")

        StrSql = "Select * From [ReportForm16newTdsCIN]"

        adRepCINTds = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adRepCINTds.Fill(dsForm16Basic, "RepCINTDS")
        dtRepCINTds = dsForm16Basic.Tables("RepCINTDS")


        ' TDS-by-BIN source rows for the deductor and year. They are read once and filtered per
        ' certificate inside the loop.
        StrSql = "Select * From [FormNo16newTdsBIN] where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"

        Dim adTDSBIN As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adTDSBIN.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strAY, 4))
        adTDSBIN.Fill(dsTdsBIN, "TDSBINFill")

        ' Challan (CIN) source rows, read the same way as the BIN rows.
        StrSql = "Select * From [FormNo16newTdsCIN]where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
        Dim adTDSCIN As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adTDSCIN.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strAY, 4))
        adTDSCIN.Fill(dsTdsCIN, "TDSCINFill")

        ' These two staging tables use separate DataSets, but they are filled, updated and emptied
        ' on the same schedule as the six above.
        StrSql = "Select * From [ReportForm16DedUnderSection10]"

        adReportUnderSection = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)

        adReportUnderSection.Fill(dsReportUnderSection, "ReportForm16DedUnderSection10")
        dtReportUnderSection = dsReportUnderSection.Tables("ReportForm16DedUnderSection10")

        StrSql = "Select * From [ReportForm16OtherDeduction]"


        adReportOtherDeduction = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)

        adReportOtherDeduction.Fill(dsReportOtherDeduction, "ReportForm16OtherDeduction")
        dtReportOtherDeduction = dsReportOtherDeduction.Tables("ReportForm16OtherDeduction")

        ' Source rows for the under-section-10 and other-deduction tables, again read once for the
        ' deductor and year.
        StrSql = "Select * From [Form16DedUnderSection10] where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"


        Dim adReportUnderSection10 As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adReportUnderSection10.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strAY, 4))

        adReportUnderSection10.Fill(dsUnderSection10, "Form16DedUnderSection10")

        StrSql = "Select * From [FormNo16OtherDeduction] where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"

        Dim adReportOtherDeduction10 As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        adReportOtherDeduction10.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strAY, 4))
        adReportOtherDeduction10.Fill(dsOtherDeduction10, "FormNo16OtherDeduction")

        ' Each grid row up to the last non-empty one is a candidate certificate. Cells 0, 1 and 2
        ' are the name, FormSrNo and PAN, as set by the Form16new branch of the period handler.
        For I = 0 To sprPartname_Sheet1.NonEmptyRowCount - 1

            ' When blnSelected is set, only the grid's active row is processed.
            If blnSelected = False OrElse I = sprPartname_Sheet1.ActiveRowIndex Then

                ' Lookups in dsCertificates and in the BIN, CIN, UnderSection10 and
                ' other-deduction sources all use this filter. The FormSrNo value is compared as
                ' text.
                strfilter1 = "FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "'"

                drSalary = dtForm16Basic.NewRow

                ' All staging rows of one certificate carry its FormSrNo in EmployeeID. That
                ' shared value is what ties them together across the staging tables.
                drSalary("EmployeeID") = sprPartname_Sheet1.Cells(I, 1).Text ' form Sr no
                drSalary("EmployeeName") = sprPartname_Sheet1.Cells(I, 0).Text ' Employee Name
                ' The file name is the name, "-", and the PAN. Brackets and quotes are removed and
                ' dots become spaces. For example, "A.B. Rao (HUF)" with PAN "X1" gives "A B  Rao
                ' HUF-X1". Characters not allowed in a file name, such as / or :, are removed.
                FileName = sprPartname_Sheet1.Cells(I, 0).Text & "-" & sprPartname_Sheet1.Cells(I, 2).Text



                FileName = FileName.Replace("(", "")
                FileName = FileName.Replace(")", "")
                FileName = FileName.Replace(".", " ")
                FileName = FileName.Replace("[", "")
                FileName = FileName.Replace("]", "")
                FileName = FileName.Replace("'", "")
                FileName = String.Join("", FileName.Split(System.IO.Path.GetInvalidFileNameChars()))

                ' The LEFT JOIN repeats the salary columns on every TDS row of a certificate, so
                ' the first matching row is enough for the single-value fields.
                drSalary("Designation") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("EmployeeDesignation")), "", dsCertificates.Tables(0).Select(strfilter1)(0)("EmployeeDesignation"))
                ' The grid rows come from dsCertificates, so Select returns at least one row and
                ' index 0 exists. IIf evaluates both arguments, so each field runs the same Select
                ' twice. Null values become 0 for amounts and an empty string for text.
                drSalary("Salary1") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("SalaryA")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("SalaryA"))
                drSalary("Perquisites") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("SalaryB")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("SalaryB"))
                drSalary("ProfitInLieu") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("SalaryC")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("SalaryC"))
                drSalary("ExemptUs10") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("Allowance")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("Allowance"))
                drSalary("EntAllowance") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("EntAllow")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("EntAllow"))

                drSalary("ProfTax") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("TaxOnEmployment")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("TaxOnEmployment"))
                drSalary("OtherIncome") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("OtherIncome")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("OtherIncome"))
                drSalary("ChaterVIAAggr") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("TotalDeduction")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("TotalDeduction"))
                drSalary("TaxOnTotalIncome") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("TaxOnTotalIncome")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("TaxOnTotalIncome"))
                drSalary("Surcharge") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("Surcharge")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("Surcharge"))
                drSalary("EC") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("EducationCess")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("EducationCess"))
                drSalary("Relief") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("Relief89")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("Relief89"))

                ' The period dates are copied as stored. A null gives an empty string rather than
                ' a date.
                drSalary("PeriodFrom") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("PeriodFrom")), "", dsCertificates.Tables(0).Select(strfilter1)(0)("PeriodFrom"))
                drSalary("PeriodTo") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("PeriodTo")), "", dsCertificates.Tables(0).Select(strfilter1)(0)("PeriodTo"))
                drSalary("PAN") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("PAN")), "", dsCertificates.Tables(0).Select(strfilter1)(0)("PAN"))
                drSalary("Balance") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("Balance")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("Balance"))
                drSalary("Ded80CCF") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("Ded80CCF")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("Ded80CCF"))
                drSalary("PrevEmployerTaxableSal") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("PrevEmployerTaxableIncome")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("PrevEmployerTaxableIncome"))
                drSalary("TDSPrevEmployer") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("TDSPrevEmployer")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("TDSPrevEmployer"))
                drSalary("TDSCurrEmployer") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("TDSCurrEmployer")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("TDSCurrEmployer"))
                drSalary("TotalTDS") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("TotalTDS")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("TotalTDS"))
                drSalary("BalanceTaxPayable") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(0)("BalanceTaxPayable")), 0, dsCertificates.Tables(0).Select(strfilter1)(0)("BalanceTaxPayable"))

                ' investment details
                intInvest = dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And (UnderSection='80CCE' Or UnderSection='80CCF') ").Length - 1

                For intEmp = 0 To intInvest
                    ReportNewInvestment = dtInvestment.NewRow
                    ReportNewInvestment("EmployeeID") = sprPartname_Sheet1.Cells(I, 1).Text ' form Sr no
                    ' Each field reruns the same Select. The source table does not change during
                    ' the loop, so position intEmp refers to the same row every time.
                    ReportNewInvestment("Investment") = IIf(IsDBNull(dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And (UnderSection='80CCE' Or UnderSection='80CCF')")(intEmp)("Description")), "", dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And (UnderSection='80CCE' Or UnderSection='80CCF')")(intEmp)("Description"))
                    ReportNewInvestment("Section") = IIf(IsDBNull(dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And (UnderSection='80CCE' Or UnderSection='80CCF')")(intEmp)("SectionID")), "", dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And (UnderSection='80CCE' Or UnderSection='80CCF')")(intEmp)("SectionID"))
                    ReportNewInvestment("Amount") = IIf(IsDBNull(dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And (UnderSection='80CCE' Or UnderSection='80CCF')")(intEmp)("DeductibleAmt")), 0, dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And (UnderSection='80CCE' Or UnderSection='80CCF')")(intEmp)("DeductibleAmt"))
                    dtInvestment.Rows.Add(ReportNewInvestment)

                Next

                ' OTHERS rows are kept apart from the 80CCE and 80CCF rows above. They go to the
                ' other-deductions staging table with both gross and deductible amounts.
                intOtherDed = dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And UnderSection='OTHERS'").Length - 1

                For intEmp = 0 To intOtherDed
                    ReportnewOtherDeduction = dtChpaterVIDeduction.NewRow
                    ReportnewOtherDeduction("EmployeeID") = sprPartname_Sheet1.Cells(I, 1).Text ' form Sr no
                    ReportnewOtherDeduction("Deduction") = IIf(IsDBNull(dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And UnderSection='OTHERS'")(intEmp)("Description")), "", dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And UnderSection='OTHERS'")(intEmp)("Description"))
                    ReportnewOtherDeduction("Section") = IIf(IsDBNull(dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And UnderSection='OTHERS'")(intEmp)("SectionID")), "", dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And UnderSection='OTHERS'")(intEmp)("SectionID"))
                    ReportnewOtherDeduction("GrossAmount") = IIf(IsDBNull(dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And UnderSection='OTHERS'")(intEmp)("GrossAmount")), 0, dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And UnderSection='OTHERS'")(intEmp)("GrossAmount"))
                    ReportnewOtherDeduction("DeductibleAmount") = IIf(IsDBNull(dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And UnderSection='OTHERS'")(intEmp)("DeductibleAmt")), 0, dsOtherDeduction.Tables(0).Select("FormSrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "' And UnderSection='OTHERS'")(intEmp)("DeductibleAmt"))
                    dtChpaterVIDeduction.Rows.Add(ReportnewOtherDeduction)

                Next

                ' data insert to datatable for tds sumary
                Dim sngTotalTaxDeposit As Double = 0

                ' There is one summary row per joined row of the certificate, which means one per
                ' quarter line. A certificate with no TDS lines still has one joined row with
                ' nulls, and that becomes a row with an empty quarter and zero amounts.
                For intEmp = 0 To dsCertificates.Tables(0).Select(strfilter1).Length - 1
                    ' Each summary row takes Quarter, the receipt number and both amounts from the
                    ' joined row at position intEmp.
                    dRinsert = dtTds.NewRow
                    dRinsert("EmployeeID") = sprPartname_Sheet1.Cells(I, 1).Text
                    dRinsert("Quarter") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(intEmp)("Quarter")), "", dsCertificates.Tables(0).Select(strfilter1)(intEmp)("Quarter"))
                    dRinsert("ReceiptNo") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(intEmp)("ReceiptNoOFOrigTDS")), "", dsCertificates.Tables(0).Select(strfilter1)(intEmp)("ReceiptNoOFOrigTDS"))
                    dRinsert("AmtOfTaxDeuct") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(intEmp)("AmtOfTaxDeduc")), 0, dsCertificates.Tables(0).Select(strfilter1)(intEmp)("AmtOfTaxDeduc"))

                    ' This sums the deducted amounts for the total and the amount in words. For
                    ' example, 12000.4 + 12000.4 = 24000.8, which rounds to 24001.
                    sngTotalTaxDeposit = sngTotalTaxDeposit + Val(IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(intEmp)("AmtOfTaxDeduc")), 0, dsCertificates.Tables(0).Select(strfilter1)(intEmp)("AmtOfTaxDeduc")))

                    ' Only the deducted amount feeds the total. The deposited amount is stored per
                    ' row but not added up.
                    dRinsert("AmtOfTaxDepo") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strfilter1)(intEmp)("AmtOfTaxDeposit")), 0, dsCertificates.Tables(0).Select(strfilter1)(intEmp)("AmtOfTaxDeposit"))
                    dtTds.Rows.Add(dRinsert)


                Next
                ' The total is stored unrounded. Only the amount in words uses the rounded value.
                drSalary("TotalIncomeTaxDeducted") = sngTotalTaxDeposit
                ' Math.Round rounds halves to the even number by default. So 2500.5 becomes 2500,
                ' and 2501.5 becomes 2502.
                drSalary("AmtInWords") = AmtToWords(CLng(Math.Round(sngTotalTaxDeposit)))


                ' The salary row is added only after the TDS loop, so its total and amount in
                ' words are already set.
                dtForm16Basic.Rows.Add(drSalary)

                ' tds by bin fetch
                intBIN = dsTdsBIN.Tables(0).Select(strfilter1).Length - 1
                ' With no BIN rows for this FormSrNo, intBIN is -1 and nothing is added.
                For intEmp = 0 To intBIN

                    drNewBIN = dtRepBINTds.NewRow
                    drNewBIN("EmployeeID") = sprPartname_Sheet1.Cells(I, 1).Text
                    ' Null amounts become 0, and null receipt, sequence and date values become
                    ' empty strings.
                    drNewBIN("TDSAmtBIN") = IIf(IsDBNull(dsTdsBIN.Tables(0).Select(strfilter1)(intEmp)("TaxDepResEmpBIN")), 0, dsTdsBIN.Tables(0).Select(strfilter1)(intEmp)("TaxDepResEmpBIN"))
                    drNewBIN("ReceiptNo") = IIf(IsDBNull(dsTdsBIN.Tables(0).Select(strfilter1)(intEmp)("ReceiptNoFrm24G")), "", dsTdsBIN.Tables(0).Select(strfilter1)(intEmp)("ReceiptNoFrm24G"))
                    drNewBIN("DDDSeqNo") = IIf(IsDBNull(dsTdsBIN.Tables(0).Select(strfilter1)(intEmp)("DDoSeqNo")), "", dsTdsBIN.Tables(0).Select(strfilter1)(intEmp)("DDoSeqNo"))
                    drNewBIN("DepositedDateBIN") = IIf(IsDBNull(dsTdsBIN.Tables(0).Select(strfilter1)(intEmp)("DateOfTaxDepos")), "", dsTdsBIN.Tables(0).Select(strfilter1)(intEmp)("DateOfTaxDepos"))
                    dtRepBINTds.Rows.Add(drNewBIN)
                Next

                ' tds by challan fetch
                intCIN = dsTdsCIN.Tables(0).Select(strfilter1).Length - 1
                ' Same pattern as the BIN rows, with the BSR code, deposit date and challan serial
                ' number of each challan row.
                For intEmp = 0 To intCIN
                    drNewCIN = dtRepCINTds.NewRow
                    drNewCIN("EmployeeID") = sprPartname_Sheet1.Cells(I, 1).Text
                    drNewCIN("TDSAmtCIN") = IIf(IsDBNull(dsTdsCIN.Tables(0).Select(strfilter1)(intEmp)("TaxDepResEmpCIN")), 0, dsTdsCIN.Tables(0).Select(strfilter1)(intEmp)("TaxDepResEmpCIN"))
                    drNewCIN("BSRCode") = IIf(IsDBNull(dsTdsCIN.Tables(0).Select(strfilter1)(intEmp)("BSRCode")), "", dsTdsCIN.Tables(0).Select(strfilter1)(intEmp)("BSRCode"))
                    drNewCIN("DepositedDateCIN") = IIf(IsDBNull(dsTdsCIN.Tables(0).Select(strfilter1)(intEmp)("DateOfTaxDeposCIN")), "", dsTdsCIN.Tables(0).Select(strfilter1)(intEmp)("DateOfTaxDeposCIN"))
                    drNewCIN("ChallanSrNo") = IIf(IsDBNull(dsTdsCIN.Tables(0).Select(strfilter1)(intEmp)("ChallanSrNo")), "", dsTdsCIN.Tables(0).Select(strfilter1)(intEmp)("ChallanSrNo"))
                    dtRepCINTds.Rows.Add(drNewCIN)
                Next

                ' The UnderSection10 rows also carry the deductor's assessee number alongside the
                ' FormSrNo.
                intEmp1 = dsUnderSection10.Tables(0).Select(strfilter1).Length - 1

                For intEmp = 0 To intEmp1
                    dr10 = dtReportUnderSection.NewRow
                    dr10("AssesseeNo") = intDeductorAssesseeNo
                    dr10("EmployeeID") = sprPartname_Sheet1.Cells(I, 1).Text
                    dr10("Description") = IIf(IsDBNull(dsUnderSection10.Tables(0).Select(strfilter1)(intEmp)("Description")), "", dsUnderSection10.Tables(0).Select(strfilter1)(intEmp)("Description"))
                    ' Val("") is 0, so a null amount is stored as 0.
                    dr10("Amount") = Val(IIf(IsDBNull(dsUnderSection10.Tables(0).Select(strfilter1)(intEmp)("Amount")), "", dsUnderSection10.Tables(0).Select(strfilter1)(intEmp)("Amount")))
                    dtReportUnderSection.Rows.Add(dr10)
                Next

                intEmp1 = dsOtherDeduction10.Tables(0).Select(strfilter1).Length - 1

                ' Other-deduction rows follow the same pattern as the rows above, with a
                ' description and an amount.
                For intEmp = 0 To intEmp1
                    dr11 = dtReportOtherDeduction.NewRow
                    dr11("AssesseeNo") = intDeductorAssesseeNo
                    dr11("EmployeeID") = sprPartname_Sheet1.Cells(I, 1).Text
                    dr11("Description") = IIf(IsDBNull(dsOtherDeduction10.Tables(0).Select(strfilter1)(intEmp)("Description")), "", dsOtherDeduction10.Tables(0).Select(strfilter1)(intEmp)("Description"))
                    dr11("Amount") = Val(IIf(IsDBNull(dsOtherDeduction10.Tables(0).Select(strfilter1)(intEmp)("Amount")), "", dsOtherDeduction10.Tables(0).Select(strfilter1)(intEmp)("Amount")))
                    dtReportOtherDeduction.Rows.Add(dr11)
                Next


                ' In export mode each certificate gets its own PDF. Its rows are saved to the
                ' staging tables, the report reads them through its own connection, and the tables
                ' are emptied again at the end of this block. The result is that each PDF holds
                ' one person only.
                If blnExportCertificate Then

                    ' The builder derives the INSERT from the adapter's single-table Select, so it
                    ' must exist before Update is called.
                    Dim cbForm16Basic As New SqlClient.SqlCommandBuilder(adForm16Basic)
                    ' Update accepts the changes on the rows it writes. Rows from earlier passes
                    ' are already Unchanged and are not inserted again, so each pass writes only
                    ' the rows added in that pass.
                    adForm16Basic.Update(dsForm16Basic, "Form16Basic")

                    Dim cbInvestment As New SqlClient.SqlCommandBuilder(adInvestment)
                    adInvestment.Update(dsForm16Basic, "Investment")

                    Dim cbChpaterVIDeduction As New SqlClient.SqlCommandBuilder(adChpaterVIDeduction)
                    adChpaterVIDeduction.Update(dsForm16Basic, "ChpaterVIDeduction")

                    Dim cbTds As New SqlClient.SqlCommandBuilder(adTds)
                    adTds.Update(dsForm16Basic, "TDS")

                    Dim cbRepBINTds As New SqlClient.SqlCommandBuilder(adRepBINTds)
                    adRepBINTds.Update(dsForm16Basic, "RepBINTDS")

                    Dim cbRepCINTds As New SqlClient.SqlCommandBuilder(adRepCINTds)
                    adRepCINTds.Update(dsForm16Basic, "RepCINTDS")

                    Dim cbReportUnderSection As New SqlClient.SqlCommandBuilder(adReportUnderSection)
                    adReportUnderSection.Update(dsReportUnderSection, "ReportForm16DedUnderSection10")

                    Dim cbReportOtherDeduction As New SqlClient.SqlCommandBuilder(adReportOtherDeduction)
                    adReportOtherDeduction.Update(dsReportOtherDeduction, "ReportForm16OtherDeduction")

                    'For Form 16 New
                    oRpt = New FormNo16

                    ' strFY always has the fixed "YYYY-YYYY" shape, so a plain text comparison
                    ' gives year order. For example, "2013-2014" >= "2012-2013" is True and
                    ' "2011-2012" >= "2012-2013" is False. The sections chosen here switch the
                    ' certificate layout for FY 2012-13 onwards.
                    If strFY >= "2012-2013" Then


                        ' When the box is unchecked, these three sections keep the report's own
                        ' suppression setting.
                        If chkExportPartB.Checked = True Then
                            oRpt.ReportDefinition.Sections.Item("GroupHeaderSection1").SectionFormat.EnableSuppress = True
                            oRpt.ReportDefinition.Sections.Item("SectionTDSBIN").SectionFormat.EnableSuppress = True
                            oRpt.ReportDefinition.Sections.Item("SectionTDSCIN").SectionFormat.EnableSuppress = True
                        End If

                        ' From 2012-2013 on, sections 7 and 9 are hidden and sections 8, 10 and 11
                        ' are shown. The older-year branch sets exactly the reverse.
                        oRpt.ReportDefinition.Sections.Item("GroupHeaderSection7").SectionFormat.EnableSuppress = True
                        oRpt.ReportDefinition.Sections.Item("GroupHeaderSection9").SectionFormat.EnableSuppress = True
                        oRpt.ReportDefinition.Sections.Item("GroupHeaderSection8").SectionFormat.EnableSuppress = False
                        oRpt.ReportDefinition.Sections.Item("GroupHeaderSection11").SectionFormat.EnableSuppress = False
                        oRpt.ReportDefinition.Sections.Item("GroupHeaderSection10").SectionFormat.EnableSuppress = False
                        ' For example, "2013-2014" shows sections 12 and 14 and hides section 5
                        ' and GroupHeaderForRemainingSalaryDetails. "2012-2013" fails this test
                        ' and gets the reverse.
                        If strFY >= "2013-2014" Then
                            oRpt.ReportDefinition.Sections.Item("GroupHeaderSection5").SectionFormat.EnableSuppress = True
                            oRpt.ReportDefinition.Sections.Item("GroupHeaderSection12").SectionFormat.EnableSuppress = False
                            oRpt.ReportDefinition.Sections.Item("GroupHeaderForRemainingSalaryDetails").SectionFormat.EnableSuppress = True

                            oRpt.ReportDefinition.Sections.Item("GroupHeaderSection14").SectionFormat.EnableSuppress = False
                        Else
                            oRpt.ReportDefinition.Sections.Item("GroupHeaderSection5").SectionFormat.EnableSuppress = False
                            oRpt.ReportDefinition.Sections.Item("GroupHeaderSection12").SectionFormat.EnableSuppress = True
                            oRpt.ReportDefinition.Sections.Item("GroupHeaderForRemainingSalaryDetails").SectionFormat.EnableSuppress = False

                            oRpt.ReportDefinition.Sections.Item("GroupHeaderSection14").SectionFormat.EnableSuppress = True

                        End If
                    Else
                        ' Before 2012-2013, a checked box shows these three sections instead of
                        ' hiding them.
                        If chkExportPartB.Checked = True Then
                            oRpt.ReportDefinition.Sections.Item("GroupHeaderSection1").SectionFormat.EnableSuppress = False
                            oRpt.ReportDefinition.Sections.Item("SectionTDSBIN").SectionFormat.EnableSuppress = False
                            oRpt.ReportDefinition.Sections.Item("SectionTDSCIN").SectionFormat.EnableSuppress = False
                        End If

                        oRpt.ReportDefinition.Sections.Item("GroupHeaderSection7").SectionFormat.EnableSuppress = False
                        oRpt.ReportDefinition.Sections.Item("GroupHeaderSection9").SectionFormat.EnableSuppress = False
                        oRpt.ReportDefinition.Sections.Item("GroupHeaderSection8").SectionFormat.EnableSuppress = True
                        oRpt.ReportDefinition.Sections.Item("GroupHeaderSection11").SectionFormat.EnableSuppress = True
                        oRpt.ReportDefinition.Sections.Item("GroupHeaderSection10").SectionFormat.EnableSuppress = True

                    End If


                    ' Mode 1 passes True for integrated security. Otherwise the decrypted stored
                    ' name and password are used. Both paths point at strSQLServerName and a fixed
                    ' database name.
                    If intAuthenticationMode = 1 Then

                        oRpt.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)

                    Else

                        oRpt.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                        oRpt.DataSourceConnections(0).SetLogon(strSQLServerUserName, strSQLServerPassword)
                    End If


                    ' Employer, signatory and CIT values are read from the open Form 16 screen,
                    ' and the city and state from the organisation screen. Those forms must still
                    ' hold the deductor's details when this runs.
                    SetCrText(oRpt, "txtEmployerName", frmForm16New.txtEmployerName.Text)
                    SetCrText(oRpt, "txtAYPageHeader", frmForm16New.cboAssessmentYear.Text)
                    SetCrText(oRpt, "txtAssmtYear", frmForm16New.cboAssessmentYear.Text)
                    SetCrText(oRpt, "txtAddress1", frmForm16New.txtEmpAddr1.Text)
                    SetCrText(oRpt, "txtAddress2", frmForm16New.txtEmpAddr2.Text)
                    SetCrText(oRpt, "txtAddress3", frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text)
                    SetCrText(oRpt, "txtEmployerPAN", frmForm16New.cboPAN.Text)
                    SetCrText(oRpt, "txtEmployerTAN", frmForm16New.cboTan.Text)
                    SetCrText(oRpt, "txtCITAddr", frmForm16New.txtCITAdrr.Text)
                    SetCrText(oRpt, "txtCITCity", frmForm16New.txtCITCity.Text)
                    SetCrText(oRpt, "txtCITPin", frmForm16New.txtCITPin.Text)
                    SetCrText(oRpt, "txtTDSPerson", frmForm16New.cboverificationName.Text)
                    SetCrText(oRpt, "txtTDSAuthority", frmForm16New.txtRespFullName.Text)
                    SetCrText(oRpt, "txtTDSAuthorityDesignation", frmForm16New.txtRespDeisgnation.Text)
                    SetCrText(oRpt, "txtPlace", frmForm16New.txtPlace.Text)
                    SetCrText(oRpt, "txtDate", frmForm16New.txtDate.Text)
                    SetCrText(oRpt, "txtTDSCapacity", frmForm16New.cboAuthorityDesignation.Text)
                    SetCrText(oRpt, "txtTDSFather", frmForm16New.cboFather.Text)

                    ' The PDF goes to the chosen folder with the name built above.
                    oRpt.ExportToDisk(ExportFormatType.PortableDocFormat, strSelectedFolderName & "\" & FileName & ".pdf")

                    ' These tables must be emptied after each export. If they are not, the next
                    ' certificate's report would also pick up this person's rows.
                    StrSql = "Delete From [ReportSalaryDetailsForm16new]"

                    StrSql = StrSql & vbNewLine & "Delete From [ReportForm16newInvestment]"

                    StrSql = StrSql & vbNewLine & "Delete From [ReportForm16newOtherDeductions]"
                    StrSql = StrSql & vbNewLine & "Delete From [ReportForm16newTdsSumm]"

                    StrSql = StrSql & vbNewLine & "Delete From [ReportForm16newTdsBIN]"

                    StrSql = StrSql & vbNewLine & "Delete From [ReportForm16newTdsCIN]"

                    StrSql = StrSql & vbNewLine & "Delete From [ReportForm16DedUnderSection10]"

                    StrSql = StrSql & vbNewLine & "Delete From [ReportForm16OtherDeduction]"

                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    ' After this delete the staging tables are empty again. The rows in
                    ' dsForm16Basic stay marked Unchanged, so they are not written again.
                    sqlCmdTPForms.ExecuteNonQuery()

                End If

            End If

        Next

        ' In preview mode every chosen row is saved at once, and one report shows all the
        ' certificates together. Nothing deletes them afterwards, so the staging tables keep this
        ' batch until the next run clears them at the start.
        If blnExportCertificate = False Then

            ' In this mode no row was written during the loop, so each Update inserts every row
            ' added for all chosen certificates.
            Dim cbForm16Basic As New SqlClient.SqlCommandBuilder(adForm16Basic)
            adForm16Basic.Update(dsForm16Basic, "Form16Basic")

            Dim cbInvestment As New SqlClient.SqlCommandBuilder(adInvestment)
            adInvestment.Update(dsForm16Basic, "Investment")

            Dim cbChpaterVIDeduction As New SqlClient.SqlCommandBuilder(adChpaterVIDeduction)
            adChpaterVIDeduction.Update(dsForm16Basic, "ChpaterVIDeduction")

            Dim cbTds As New SqlClient.SqlCommandBuilder(adTds)
            adTds.Update(dsForm16Basic, "TDS")

            Dim cbRepBINTds As New SqlClient.SqlCommandBuilder(adRepBINTds)
            adRepBINTds.Update(dsForm16Basic, "RepBINTDS")

            Dim cbRepCINTds As New SqlClient.SqlCommandBuilder(adRepCINTds)
            adRepCINTds.Update(dsForm16Basic, "RepCINTDS")

            Dim cbReportUnderSection As New SqlClient.SqlCommandBuilder(adReportUnderSection)
            adReportUnderSection.Update(dsReportUnderSection, "ReportForm16DedUnderSection10")

            Dim cbReportOtherDeduction As New SqlClient.SqlCommandBuilder(adReportOtherDeduction)
            adReportOtherDeduction.Update(dsReportOtherDeduction, "ReportForm16OtherDeduction")

            'For Form 16 New
            oRpt = New FormNo16

            ' This is the same year-based section switching as the export path. The two blocks
            ' must be kept identical, or a previewed certificate will differ from an exported one.
            If strFY >= "2012-2013" Then

                If chkExportPartB.Checked = True Then
                    oRpt.ReportDefinition.Sections.Item("GroupHeaderSection1").SectionFormat.EnableSuppress = True
                    oRpt.ReportDefinition.Sections.Item("SectionTDSBIN").SectionFormat.EnableSuppress = True
                    oRpt.ReportDefinition.Sections.Item("SectionTDSCIN").SectionFormat.EnableSuppress = True
                End If

                oRpt.ReportDefinition.Sections.Item("GroupHeaderSection7").SectionFormat.EnableSuppress = True
                oRpt.ReportDefinition.Sections.Item("GroupHeaderSection9").SectionFormat.EnableSuppress = True
                oRpt.ReportDefinition.Sections.Item("GroupHeaderSection8").SectionFormat.EnableSuppress = False
                oRpt.ReportDefinition.Sections.Item("GroupHeaderSection11").SectionFormat.EnableSuppress = False
                oRpt.ReportDefinition.Sections.Item("GroupHeaderSection10").SectionFormat.EnableSuppress = False
                If strFY >= "2013-2014" Then
                    oRpt.ReportDefinition.Sections.Item("GroupHeaderSection5").SectionFormat.EnableSuppress = True
                    oRpt.ReportDefinition.Sections.Item("GroupHeaderSection12").SectionFormat.EnableSuppress = False
                    oRpt.ReportDefinition.Sections.Item("GroupHeaderForRemainingSalaryDetails").SectionFormat.EnableSuppress = True

                    oRpt.ReportDefinition.Sections.Item("GroupHeaderSection14").SectionFormat.EnableSuppress = False

                Else
                    oRpt.ReportDefinition.Sections.Item("GroupHeaderSection5").SectionFormat.EnableSuppress = False
                    oRpt.ReportDefinition.Sections.Item("GroupHeaderSection12").SectionFormat.EnableSuppress = True
                    oRpt.ReportDefinition.Sections.Item("GroupHeaderForRemainingSalaryDetails").SectionFormat.EnableSuppress = False

                    oRpt.ReportDefinition.Sections.Item("GroupHeaderSection14").SectionFormat.EnableSuppress = True
                End If
            Else
                If chkExportPartB.Checked = True Then
                    oRpt.ReportDefinition.Sections.Item("GroupHeaderSection1").SectionFormat.EnableSuppress = False
                    oRpt.ReportDefinition.Sections.Item("SectionTDSBIN").SectionFormat.EnableSuppress = False
                    oRpt.ReportDefinition.Sections.Item("SectionTDSCIN").SectionFormat.EnableSuppress = False
                End If

                oRpt.ReportDefinition.Sections.Item("GroupHeaderSection7").SectionFormat.EnableSuppress = False
                oRpt.ReportDefinition.Sections.Item("GroupHeaderSection9").SectionFormat.EnableSuppress = False
                oRpt.ReportDefinition.Sections.Item("GroupHeaderSection8").SectionFormat.EnableSuppress = True
                oRpt.ReportDefinition.Sections.Item("GroupHeaderSection11").SectionFormat.EnableSuppress = True
                oRpt.ReportDefinition.Sections.Item("GroupHeaderSection10").SectionFormat.EnableSuppress = True

            End If


            ' Same connection choice as the export path. The report reads the staging tables
            ' through this connection, so the Updates above must complete first.
            If intAuthenticationMode = 1 Then

                oRpt.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)

            Else

                oRpt.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                oRpt.DataSourceConnections(0).SetLogon(strSQLServerUserName, strSQLServerPassword)

            End If


            ' Same header values as the export path, read from the Form 16 and organisation
            ' screens.
            SetCrText(oRpt, "txtEmployerName", frmForm16New.txtEmployerName.Text)
            SetCrText(oRpt, "txtAYPageHeader", frmForm16New.cboAssessmentYear.Text)
            SetCrText(oRpt, "txtAssmtYear", frmForm16New.cboAssessmentYear.Text)
            SetCrText(oRpt, "txtAddress1", frmForm16New.txtEmpAddr1.Text)
            SetCrText(oRpt, "txtAddress2", frmForm16New.txtEmpAddr2.Text)
            SetCrText(oRpt, "txtAddress3", frmOrganisationIndex.cboCity.Text & ", " & frmOrganisationIndex.cboState.Text)
            SetCrText(oRpt, "txtEmployerPAN", frmForm16New.cboPAN.Text)
            SetCrText(oRpt, "txtEmployerTAN", frmForm16New.cboTan.Text)
            SetCrText(oRpt, "txtCITAddr", frmForm16New.txtCITAdrr.Text)
            SetCrText(oRpt, "txtCITCity", frmForm16New.txtCITCity.Text)
            SetCrText(oRpt, "txtCITPin", frmForm16New.txtCITPin.Text)
            SetCrText(oRpt, "txtTDSPerson", frmForm16New.cboverificationName.Text)
            SetCrText(oRpt, "txtTDSAuthority", frmForm16New.txtRespFullName.Text)
            SetCrText(oRpt, "txtTDSAuthorityDesignation", frmForm16New.txtRespDeisgnation.Text)
            SetCrText(oRpt, "txtPlace", frmForm16New.txtPlace.Text)
            SetCrText(oRpt, "txtDate", frmForm16New.txtDate.Text)
            SetCrText(oRpt, "txtTDSCapacity", frmForm16New.cboAuthorityDesignation.Text)
            SetCrText(oRpt, "txtTDSFather", frmForm16New.cboFather.Text)

            ' The preview form is shown non-modally, so this method returns while the report is
            ' still open.
            frmRepPreview.crsReportViewer.ReportSource = oRpt
            frmRepPreview.Show()

        Else

            ' Reached after the export loop has written every chosen certificate.
            MsgBox("All certificates successfully exported on" & strSelectedFolderName & ".", MsgBoxStyle.Information)

        End If


L0:
        ' L0 runs after the normal end and after any error handled at L1.
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' The reader is closed again here in case an error jumped to L0 while it was open.
        If sqlReaderTPForms IsNot Nothing Then
            sqlReaderTPForms.Close()
        End If
        Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "frmBulkForm16AForm - PrintForm16Corporate", True)
        ' Resume clears the error and finishes at L0, so the shared objects and the cursor are
        ' reset even after a failure part-way through a batch. Staging rows already saved stay
        ' until the next run clears them.
        Resume L0
    End Sub

    ''' <summary>
    ''' This method has no error handler of its own. A runtime error goes to the active On Error
    ''' handler of the calling click handler.
    ''' </summary>
    Private Sub PrintForm16Anew(Optional blnSelected As Boolean = False)

        Dim adForm16A As New SqlClient.SqlDataAdapter

        Dim dsForm16A As New DataSet

        Dim dtForm16A As New DataTable

        Dim drForm16As As DataRow

        Dim intAuthenticationMode As Integer

        Dim strSelectedFolderName As String = ""

        Dim FileName As String

        Dim strSQLServerUserName, strSQLServerPassword As String

        Dim oRpt As Form16AA

        ' The folder is chosen before the staging table is emptied, so cancelling leaves the table
        ' unchanged.
        If blnExportCertificate = True Then

            Dim selFolder As New FolderBrowserDialog

            If selFolder.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            strSelectedFolderName = selFolder.SelectedPath

        End If

        ' Same registry-based connection settings as PrintForm16new.
        intAuthenticationMode = CInt(Val(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "AuthenticationMode")))

        strSQLServerUserName = DecryptString(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "UserName"))
        strSQLServerPassword = DecryptString(GetKeyValue("Software\JalviDex\TaxPro Enterprize", "Password"))


        ' The single staging table is emptied so that it holds only rows from this run.
        StrSql = "Delete From [ReportFormNo16New]"

        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()


        ' Select * on the empty table returns only its schema. It also gives the adapter a
        ' single-table query that SqlCommandBuilder can work from.
        StrSql = "Select * From [ReportFormNo16New]"

        adForm16A = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)

        adForm16A.Fill(dsForm16A, "FormNo16A")
        dtForm16A = dsForm16A.Tables("FormNo16A")

        ' Cells 0 and 1 hold DeducteeName and SrNo, as set by the Form16Anew branch of the period
        ' handler.
        For I = 0 To sprPartname_Sheet1.NonEmptyRowCount - 1

            If blnSelected = False OrElse I = sprPartname_Sheet1.ActiveRowIndex Then

                ' The PDF is named after the deductee only, with characters not allowed in a file
                ' name removed. For example, "A/B Traders" becomes "AB Traders".
                FileName = sprPartname_Sheet1.Cells(I, 0).Text.ToString
                FileName = String.Join("", FileName.Split(System.IO.Path.GetInvalidFileNameChars()))
                ' The SrNo value is compared as text, and every field below reads the first
                ' matching row.
                strFilter = "SrNo='" & sprPartname_Sheet1.Cells(I, 1).Text.ToString & "'"

                drForm16As = dtForm16A.NewRow


                ' DeductorName is read by column name. The other fields use column positions.
                drForm16As("DeductorName") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)("DeductorName")), "", dsCertificates.Tables(0).Select(strFilter)(0)("DeductorName"))
                ' These fields are read by position from Select * on [FormNo16New]. The column
                ' order of that table must match ordinals 1 to 18 and 21.
                drForm16As("DeductorAddr") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(1)), "", dsCertificates.Tables(0).Select(strFilter)(0)(1))
                drForm16As("DeductorPAN") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(2)), "", dsCertificates.Tables(0).Select(strFilter)(0)(2))
                drForm16As("DeductorTAN") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(3)), "", dsCertificates.Tables(0).Select(strFilter)(0)(3))

                drForm16As("DeducteeName") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(4)), "", dsCertificates.Tables(0).Select(strFilter)(0)(4))
                drForm16As("DeducteeAddr") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(5)), "", dsCertificates.Tables(0).Select(strFilter)(0)(5))
                drForm16As("DeducteePAN") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(6)), "", dsCertificates.Tables(0).Select(strFilter)(0)(6))

                drForm16As("CITAddr") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(7)), "", dsCertificates.Tables(0).Select(strFilter)(0)(7))
                drForm16As("CITCity") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(8)), "", dsCertificates.Tables(0).Select(strFilter)(0)(8))
                drForm16As("CITPin") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(9)), "", dsCertificates.Tables(0).Select(strFilter)(0)(9))

                drForm16As("AssessmentYear") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(10)), "", dsCertificates.Tables(0).Select(strFilter)(0)(10))
                drForm16As("PeriodFrom") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(11)), "", dsCertificates.Tables(0).Select(strFilter)(0)(11))
                drForm16As("PeriodTo") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(12)), "", dsCertificates.Tables(0).Select(strFilter)(0)(12))
                drForm16As("Place") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(13)), "", dsCertificates.Tables(0).Select(strFilter)(0)(13))
                drForm16As("Designation") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(14)), "", dsCertificates.Tables(0).Select(strFilter)(0)(14))
                drForm16As("DateVer") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(15)), "", dsCertificates.Tables(0).Select(strFilter)(0)(15))
                drForm16As("FullName") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(16)), "", dsCertificates.Tables(0).Select(strFilter)(0)(16))

                ' Val("") is 0, so a null DeductorId is stored as 0.
                drForm16As("DeductorId") = Val(IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(17)), "", dsCertificates.Tables(0).Select(strFilter)(0)(17)))

                ' AmountInWords falls back to 0 on null, unlike the text fields above, which fall
                ' back to an empty string.
                drForm16As("AmountInWords") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(18)), 0, dsCertificates.Tables(0).Select(strFilter)(0)(18))

                ' Position 21 is used for DeducteeId. Positions 19 and 20 are not copied.
                drForm16As("DeducteeId") = IIf(IsDBNull(dsCertificates.Tables(0).Select(strFilter)(0)(21)), "", dsCertificates.Tables(0).Select(strFilter)(0)(21))


                ' The row is added to the in-memory table here. It reaches the database only at
                ' one of the Update calls below.
                dtForm16A.Rows.Add(drForm16As)


                ' Rows are removed from [ReportFormNo16New] after each export here. Each Update
                ' inserts only the row added in this pass.
                If blnExportCertificate Then

                    ' The builder supplies the INSERT that Update needs for the staging table.
                    Dim cbForm16A As New SqlClient.SqlCommandBuilder(adForm16A)
                    adForm16A.Update(dsForm16A, "FormNo16A")

                    ' A fresh report for each certificate reads only the single staged row.
                    oRpt = New Form16AA

                    If intAuthenticationMode = 1 Then

                        oRpt.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
                    Else
                        oRpt.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                        oRpt.DataSourceConnections(0).SetLogon(strSQLServerUserName, strSQLServerPassword)
                    End If
                    oRpt.ExportToDisk(ExportFormatType.PortableDocFormat, strSelectedFolderName & "\" & FileName & ".pdf")

                    StrSql = "Delete From [ReportFormNo16New]"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()

                End If

            End If

        Next

        ' In preview mode all staged rows are written at once and one report shows them. The table
        ' keeps them until the next run empties it.
        If blnExportCertificate = False Then


            Dim cbForm16A As New SqlClient.SqlCommandBuilder(adForm16A)
            adForm16A.Update(dsForm16A, "FormNo16A")

            oRpt = New Form16AA

            If intAuthenticationMode = 1 Then

                oRpt.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", True)
            Else
                oRpt.DataSourceConnections(0).SetConnection(strSQLServerName, "Taxpro EnterPrize", False)
                oRpt.DataSourceConnections(0).SetLogon(strSQLServerUserName, strSQLServerPassword)
            End If

            ' The viewer form shows the report without blocking this method.
            frmRepPreview.crsReportViewer.ReportSource = oRpt
            frmRepPreview.Show()

        Else

            MsgBox("All certificates successfully exported on " & strSelectedFolderName & ".", MsgBoxStyle.Information)

        End If

        ' There is no error label here, so an error skips this cleanup. The calling handler's L0
        ' then clears StrSql and sqlCmdTPForms and restores the cursor.
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms IsNot Nothing Then
            sqlReaderTPForms.Close()
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Only the FORM16A register reloads by section here. For the other registers the list is only
    ''' cleared.
    ''' </summary>
    Private Sub cboSectionCode_SelectedIndexChanged(sender As Object,
                                                    e As EventArgs) Handles cboSectionCode.SelectedIndexChanged
        Try
            Cursor = Cursors.WaitCursor

            ' This skips reloads caused by rebinding during a period change.
            If blnCertificateLoading = True Then Exit Sub

            ' Same reset as in the period handler, except that the section combo and its list are
            ' left in place.
            adCertificates = Nothing
            dsCertificates.Clear()

            sprPartname_Sheet1.RowCount = 0
            sprPartname_Sheet1.RowCount = 20

            dtCertificateList.Clear()

            ' While a Custom period is still empty, the boxes fail these checks and the list stays
            ' cleared.
            If IsDate(mskPeriodFrom.Text) = False Then Exit Sub

            If IsDate(mskPeriodTo.Text) = False Then Exit Sub


            If intCertificateRegister = CERTIFICATEREGISTER.FORM16A Then

                Select Case cboSectionCode.SelectedIndex

                    ' -1 or 0 ("ALL") runs the same query as the period handler, and this copy of
                    ' the text must stay in step with that one.
                    Case -1, 0

                        StrSql = "Select *,B.* From [Form No 16A] INNER JOIN " & _
                         " (Select FormSrNo As TDSFromNo,DateOfPayment,AmountPaid,DateCG,ChallanNo, BSRCode,TDS,Surcharge," & _
                         "EducationCess,Interest,Other,TotalTaxDeposited,ChequeDDNo, DateOfDeduction From [Form 16A TDS] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " " & _
                         " And AY='" & Microsoft.VisualBasic.Right(strFY, 4) & "') B On " & _
                         " FormSrNo=B.TDSFromNo Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Right(strFY, 4) & "' And Convert(DATETIME ,PeriodFrom,103)>='" & Format(DateValue(mskPeriodFrom.Text), "MM/dd/yyyy") & "' And Convert(DATETIME,PeriodTo,103)<='" & Format(DateValue(mskPeriodTo.Text), "MM/dd/yyyy") & "' Order By PayeeName"
                        adCertificates = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                        adCertificates.Fill(dsCertificates, "Certificates")

                        Dim strArrField() As String = {"PayeeName", _
                                          "SectionCode", _
                                          "Quarter", _
                                          "FormSrNo"}
                        dtCertificateList = dsCertificates.Tables(0).DefaultView.ToTable(True, strArrField)

                        sprPartname_Sheet1.DataSource = dtCertificateList
                        sprPartname_Sheet1.Columns(0).Width = 428
                        sprPartname_Sheet1.Columns(1).Width = 121
                        sprPartname_Sheet1.Columns(2).Width = 113

                    Case Else

                        ' This copy adds SectionCode=@SectionCode to the same query text.
                        StrSql = "Select *,B.* From [Form No 16A] INNER JOIN " & _
                         " (Select FormSrNo As TDSFromNo,DateOfPayment,AmountPaid,DateCG,ChallanNo, BSRCode,TDS,Surcharge," & _
                         "EducationCess,Interest,Other,TotalTaxDeposited,ChequeDDNo, DateOfDeduction From [Form 16A TDS] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " " & _
                         " And AY='" & Microsoft.VisualBasic.Right(strFY, 4) & "') B On " & _
                         " FormSrNo=B.TDSFromNo Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Right(strFY, 4) & "' And Convert(DATETIME ,PeriodFrom,103)>='" & Format(DateValue(mskPeriodFrom.Text), "MM/dd/yyyy") & "' And Convert(DATETIME,PeriodTo,103)<='" & Format(DateValue(mskPeriodTo.Text), "MM/dd/yyyy") & "' And SectionCode=@SectionCode Order By PayeeName"
                        adCertificates = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                        ' The section filter uses the combo's display text.
                        adCertificates.SelectCommand.Parameters.AddWithValue("@SectionCode", cboSectionCode.Text)
                        adCertificates.Fill(dsCertificates, "Certificates")

                        Dim strArrField() As String = {"PayeeName", _
                                         "SectionCode", _
                                         "Quarter", _
                                         "FormSrNo"}
                        dtCertificateList = dsCertificates.Tables(0).DefaultView.ToTable(True, strArrField)

                        ' The list and grid layout match the FORM16A branch of the period handler.
                        sprPartname_Sheet1.DataSource = dtCertificateList

                        sprPartname_Sheet1.Columns(0).Width = 428
                        sprPartname_Sheet1.Columns(1).Width = 121
                        sprPartname_Sheet1.Columns(2).Width = 113

                End Select

            End If

        Catch Ex As Exception
            LogError(Ex.Message, "cboSectionCode_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Exports each listed certificate of the current register to its own PDF in a folder the user
    ''' picks. Only Form16Anew and Form16new have an export path.
    ''' </summary>
    Private Sub btnBulkExport_Click(sender As System.Object,
                                    e As System.EventArgs) Handles btnBulkExport.Click
        On Error GoTo L1
        Cursor = Cursors.WaitCursor

        ' As in the preview handler, this raises an error, logged at L1, if no period has been
        ' loaded yet.
        If dsCertificates.Tables(0).Rows.Count = 0 Then
            MsgBox("No certificates found for selected criteria.", MsgBoxStyle.Information)
            GoTo L0
        End If

        ' The flag stays set for the whole run and is reset at L0, even after an error.
        blnExportCertificate = True

        If intCertificateRegister = CERTIFICATEREGISTER.Form16Anew Then
            PrintForm16Anew()
        ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16new Then
            PrintForm16new()
        End If
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing

        blnExportCertificate = False
        Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "frmBulkForm16 - btnBulkExport_Click", True)
        ' After a logged error, L0 still resets the export flag, so a later preview does not
        ' export.
        Resume L0
    End Sub


    Private Sub cmdExit_Click(sender As System.Object,
                              e As System.EventArgs) Handles cmdExit.Click

        Close()

    End Sub

    ''' <summary>
    ''' The hover and leave effects for the three buttons call methods on another form, and they run
    ''' only when the colour theme is on.
    ''' </summary>
    Private Sub btnBulkExport_MouseHover(sender As System.Object,
                                         e As System.EventArgs) Handles btnBulkExport.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnBulkExport)
        End If
    End Sub

    Private Sub btnBulkExport_MouseLeave(sender As System.Object,
                                         e As System.EventArgs) Handles btnBulkExport.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnBulkExport)
        End If
    End Sub

    Private Sub cmdBulPreviewPrint_MouseHover(sender As Object,
                                              e As EventArgs) Handles cmdBulPreviewPrint.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cmdBulPreviewPrint)
        End If
    End Sub

    Private Sub cmdBulPreviewPrint_MouseLeave(sender As Object,
                                              e As EventArgs) Handles cmdBulPreviewPrint.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cmdBulPreviewPrint)
        End If
    End Sub

    Private Sub cmdExit_MouseHover(sender As Object,
                                   e As EventArgs) Handles cmdExit.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cmdExit)
        End If
    End Sub

    Private Sub cmdExit_MouseLeave(sender As Object,
                                   e As EventArgs) Handles cmdExit.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cmdExit)
        End If
    End Sub

    Private Sub sprPartname_KeyDown(sender As Object,
                                    e As KeyEventArgs) Handles sprPartname.KeyDown
        ' Any error from the search calls is ignored, and the key handling continues.
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                SearchInSpreadSheet(sprPartname, Keys.F)
            End If
        End If
        ' N is acted on whatever modifier is held. F needs Ctrl.
        If e.KeyCode = Keys.N Then
            SearchInSpreadSheet(sprPartname, Keys.N)
        End If
    End Sub

    Private Sub mskPeriodFrom_KeyPress(sender As Object,
                                       e As KeyPressEventArgs) Handles mskPeriodFrom.KeyPress

        ' Both period boxes share GetCustomDate and pass the focused control, which is the box
        ' receiving the key.
        GetCustomDate(Me.ActiveControl, e.KeyChar)

    End Sub

    Private Sub mskPeriodTo_KeyPress(sender As Object,
                                     e As KeyPressEventArgs) Handles mskPeriodTo.KeyPress

        GetCustomDate(Me.ActiveControl, e.KeyChar)

    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As Object,
                                       e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        On Error GoTo L1
        ' Shell starts the browser at a fixed install path with a document address. If that fails,
        ' L1 logs and reports the error.
        Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE http://products.peldedor.com/Temp/Circular%2004-2013.pdf", AppWinStyle.MaximizedFocus)
L0:
        Exit Sub
L1:
        LogError("frmBulk16AForm - LinkLabel1_LinkClicked")
        ReportErrors()
        Resume L0
    End Sub

    ''' <summary>
    ''' The box is read only when a Form 16 report is built, so a change to it needs no handling
    ''' here.
    ''' </summary>
    Private Sub chkExportPartB_CheckedChanged(sender As Object,
                                              e As EventArgs) Handles chkExportPartB.CheckedChanged

    End Sub

    Private Sub btnMergeUtility_Click(sender As Object,
                                      e As EventArgs) Handles btnMergeUtility.Click

        On Error GoTo L1

        ' The path is quoted because StartupPath may contain spaces. The tool gets the first four
        ' characters of strAY, for example "2014" from "2014-15". An error is raised if strAY is
        ' not set, and L1 logs it.
        Shell(Chr(34) & Application.StartupPath & "\Form16MergeUtility\TaxProForm16MergeUtility.exe" & Chr(34) & " " & strAY.Substring(0, 4), AppWinStyle.NormalFocus)
L0:
        Exit Sub
L1:
        LogError(Err.Description, "frmBulk16AForm - btnMergeUtility_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' This previews only the active row, through blnSelected = True.
    ''' </summary>
    Private Sub PreviewPrintSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintSelectedToolStripMenuItem.Click
        On Error GoTo L1
        Cursor = Cursors.WaitCursor

        ' Same empty-list check as the other print commands.
        If dsCertificates.Tables(0).Rows.Count = 0 Then
            MsgBox("No certificates found for selected criteria.", MsgBoxStyle.Information)
            GoTo L0
        End If

        blnExportCertificate = False

        If intCertificateRegister = CERTIFICATEREGISTER.Form16Anew Then
            PrintForm16Anew(True)

        ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16new Then
            ' True limits the loop to the active grid row, so the staging tables and the preview
            ' hold one certificate.
            PrintForm16new(True)
        End If
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "frmBulk16AForm - PreviewPrintSelectedToolStripMenuItem_Click", True)
        Resume L0
    End Sub
End Class
