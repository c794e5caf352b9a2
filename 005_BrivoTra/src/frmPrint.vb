Imports CrystalDecisions.Shared
Imports System.Drawing.Printing

''' <summary>
''' Print-settings dialog for the report chosen by bytePrintForm. Each form's settings are read from
''' the registry on load and written back only when a control was touched and OK or Print is used.
''' </summary>
Public Class frmPrint
    ''' <summary>
    ''' Holds the printer name taken from the print dialog after OK. Each report case copies it into
    ''' that report's PrintOptions.PrinterName before calling PrintToPrinter, so the report goes to
    ''' the printer picked in this session and not to the one stored in the report.
    ''' </summary>
    Private strPrinterName As String
    Private intRepPages As Integer
    ''' <summary>
    ''' Starts False on every new instance of this form. The chkPrePrinted Click handler and the
    ''' three Leave handlers set it to True, and cmdPrint_Click and cmdOk_Click read it to decide
    ''' whether to call UpdateRegSettings. No shown code sets it back to False, so once any control
    ''' is touched it stays True until the form closes.
    ''' </summary>
    Dim blnFormRegSettingChanged As Boolean
    ''' <summary>
    ''' Untyped; holds the String array returned by Split.
    ''' </summary>
    Dim strPageParts
    ''' <summary>
    ''' First page passed to PrintToPrinter. It is set only while the selected-range option is
    ''' checked, from the part of txtPageRange before the hyphen. Like intStopPage, it is a field
    ''' and not a local, so it keeps its value between Print clicks on the same instance.
    ''' </summary>
    Dim intStartPage As Integer
    ''' <summary>
    ''' Last page passed to PrintToPrinter. It comes from the text after the hyphen, or copies
    ''' intStartPage when there is no hyphen. Either way, a range is always sent as a start and stop
    ''' pair.
    ''' </summary>
    Dim intStopPage As Integer

    ''' <summary>
    ''' Prints the report chosen by bytePrintForm on the printer picked in the standard dialog.
    ''' Copies, collation, page range and margins come from this form's controls.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' A new dialog is built on each Print click. It is used only to choose a printer, and its
        ' own copy, collation and range settings are ignored later in this method.
        Dim myPrintDialog As PrintDialog
        ' Holds the margins read from whichever report is being printed. Only its top and left
        ' members are replaced. The change takes effect when it is handed back through that
        ' report's ApplyPageMargins.
        Dim objMargin As PageMargins
        ' Top margin in twips, worked out from the millimetre value in ctlTopMargin. For example,
        ' 10 mm gives 10 * 56.7 = 567 twips. It is a Long, so the fractional part of the product
        ' is rounded away before it reaches the report.
        Dim lngTopMargin As Long
        ' Left margin in twips, worked out the same way as the top margin. For example, 20 mm
        ' gives 20 * 56.7 = 1134 twips.
        Dim lngLeftMargin As Long
        ' Number of copies handed to every PrintToPrinter call in this method. For the combined
        ' challan that count is repeated once for each of its four passes.
        Dim intCopies As Integer
        ' Pass counter for the combined-challan case, which runs from 1 to 4. Each value is passed
        ' to PrintPFChallanInQuadriplicateFashion before that pass prints.
        Dim intJ As Integer
        Dim blnCollate As Boolean

        ' A fresh dialog object means no selection made in an earlier Print click carries over.
        ' Only the printer chosen now reaches the reports.
        myPrintDialog = New PrintDialog
        ' A new PrinterSettings makes the dialog start from the default printer each time instead
        ' of the previous choice.
        myPrintDialog.PrinterSettings = New System.Drawing.Printing.PrinterSettings

        ' If the printer dialog is cancelled, nothing is saved or printed and this form stays
        ' open.
        If myPrintDialog.ShowDialog = DialogResult.OK Then
            ' Only the printer name is taken from the dialog. Any copies, collation or range
            ' chosen there are not used.
            strPrinterName = myPrintDialog.PrinterSettings.PrinterName
            ' Everything after the printer choice sits in this Try: the licence check, page-range
            ' parsing, saving settings and printing. Any exception from these steps goes to the
            ' Catch below, and the Finally then closes the form whatever happened.
            Try
                ' Printing is refused only when the licence is neither LIC_VER nor LIC_MULTICO_VER
                ' and the trial has expired. And does not short-circuit, so TrialVersionExpired is
                ' read on every print.
                If (TPFormMain.LicenseType <> TPFormMain.License_Type.LIC_VER) And _
                    (TPFormMain.LicenseType <> TPFormMain.License_Type.LIC_MULTICO_VER) And _
                    TPFormMain.TrialVersionExpired Then
                    ' The message box is modal, so the user must dismiss it before Exit Sub runs.
                    ' Because the exit comes before UpdateRegSettings, margin and copy edits made
                    ' in this dialog are not saved on this path.
                    Call MsgBox("Authorization failed. Contact Northwind Software Pvt. Ltd.", MsgBoxStyle.Exclamation)
                    ' Exit Sub inside Try still runs the Finally block, so the dialog closes after
                    ' the message.
                    Exit Sub
                End If
                ' With "All pages" selected, intStartPage and intStopPage are left alone and keep
                ' what they last held, which is 0 on a new form. A start and stop of 0 make
                ' PrintToPrinter print the whole report.
                If optSelectedSequence.Checked Then
                    ' The limit of 2 keeps everything after the first hyphen in the second part.
                    ' "3-7" gives pages 3 to 7, and "5" gives 5 to 5. "3-7-9" gives 3 to 7 because
                    ' Val stops reading at the second hyphen. Empty text gives one empty part, so
                    ' both pages become 0.
                    strPageParts = Split(txtPageRange.Text, "-", 2, CompareMethod.Text)
                    ' Val skips leading spaces and reads digits until the first character it
                    ' cannot use. So " 12abc" gives 12 and "abc" gives 0. Val returns a Double,
                    ' and assigning it to an Integer rounds to the nearest even value on a tie:
                    ' "2.5" becomes 2 and "3.5" becomes 4.
                    intStartPage = Val(strPageParts(0))
                    ' With a limit of 2, Split returns one or two parts, so the upper bound is 0
                    ' or 1. It is 1 exactly when the text held a hyphen. For "7-", the parts are
                    ' "7" and "", which gives a start of 7 and a stop of 0.
                    If UBound(strPageParts) >= 1 Then
                        ' The second part goes through the same Val reading as the first. For "3-
                        ' 9", the leading space is skipped and the stop page is 9.
                        intStopPage = Val(strPageParts(1))
                    Else
                        ' With no hyphen, start and stop are the same page. For example, "4"
                        ' prints page 4 only.
                        intStopPage = intStartPage
                    End If
                End If

                ' Settings are saved before printing, so they persist even if the print below
                ' throws. The flag is set only by the Click and Leave handlers, never by Load.
                If blnFormRegSettingChanged Then Call UpdateRegSettings()

                ' Margins are entered in millimetres, and Crystal Reports page margins are in
                ' twips (1440 per inch / 25.4 = about 56.7 per mm). For 5 mm, 5 * 56.7 = 283.5,
                ' which the conversion to Long rounds to the even value 284.
                lngTopMargin = Val(ctlTopMargin.Value) * 56.7
                ' The left margin steps 1 mm per click and the top margin 0.5 mm, both with one
                ' decimal place. For 2.5 mm, 2.5 * 56.7 = 141.75, stored as 142 twips.
                lngLeftMargin = Val(ctlLeftMargin.Value) * 56.7
                ' Copies are read once, before the Select. Every case, including all four
                ' combined-challan passes, therefore uses the same count even if the control
                ' changed while printing was under way.
                intCopies = Val(ctlNoofCopies.Value)
                blnCollate = chkCollate.Checked

                ' Only the forms listed below print. Any other bytePrintForm value prints nothing,
                ' and Finally still closes the dialog.
                Select Case bytePrintForm
                    ' Unlike the other values listed here, None has no Case in frmPrint_Load or
                    ' UpdateRegSettings. Its margins and copies therefore start from the designer
                    ' defaults each time, and edits to them are never stored.
                    Case Print_Forms.None
                        ' The gratuity forms hand their report over in FormToPrint.
                        objMargin = FormToPrint.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        FormToPrint.PrintOptions.ApplyPageMargins(objMargin)
                        FormToPrint.PrintOptions.PrinterName = strPrinterName
                        ' Collation is read straight from chkCollate at the moment of printing.
                        ' The page range is the one held in the intStartPage and intStopPage
                        ' fields.
                        FormToPrint.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Form_3ESIC
                        ' Every case keeps this order: read the report's current margins, replace
                        ' only top and left, apply them, set the printer, then print. Bottom and
                        ' right margins stay as the report defines them. PrintToPrinter comes last
                        ' so it uses the new margins and printer.
                        objMargin = crForm3ESIC.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crForm3ESIC.PrintOptions.ApplyPageMargins(objMargin)
                        crForm3ESIC.PrintOptions.PrinterName = strPrinterName
                        crForm3ESIC.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    ' The family declaration report loads and saves its settings under the "Family
                    ' Declaration Form" names. Those are different from the names used by
                    ' formNo_2ESIC below.
                    Case Print_Forms.FormFamilyDeclaration
                        objMargin = crFormFamilyDeclaration.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crFormFamilyDeclaration.PrintOptions.ApplyPageMargins(objMargin)
                        crFormFamilyDeclaration.PrintOptions.PrinterName = strPrinterName
                        crFormFamilyDeclaration.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    ' The enum name here starts with a lowercase "formNo". The same spelling is
                    ' used in frmPrint_Load and UpdateRegSettings, so all three Select statements
                    ' match on the same value.
                    Case Print_Forms.formNo_2ESIC
                        objMargin = crForm2ESIC.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crForm2ESIC.PrintOptions.ApplyPageMargins(objMargin)
                        crForm2ESIC.PrintOptions.PrinterName = strPrinterName
                        crForm2ESIC.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Form_5ESIC
                        objMargin = crForm5ESIC.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crForm5ESIC.PrintOptions.ApplyPageMargins(objMargin)
                        crForm5ESIC.PrintOptions.PrinterName = strPrinterName
                        crForm5ESIC.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Form_5AESIC
                        objMargin = crForm5AESIC.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crForm5AESIC.PrintOptions.ApplyPageMargins(objMargin)
                        crForm5AESIC.PrintOptions.PrinterName = strPrinterName
                        crForm5AESIC.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    ' Form_1AESIC prints through crForm1ESIC, whose name differs from the enum's.
                    ' Its settings are stored under the "Declaration Form" names, so a change to
                    ' this case must keep the report object and those names paired as they are
                    ' now.
                    Case Print_Forms.Form_1AESIC
                        objMargin = crForm1ESIC.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crForm1ESIC.PrintOptions.ApplyPageMargins(objMargin)
                        crForm1ESIC.PrintOptions.PrinterName = strPrinterName
                        crForm1ESIC.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    ' Form_01AESIC uses crForm01AESIC. Its stored settings use the "Annual Factory
                    ' Inormation Form" names, spelled exactly as in frmPrint_Load and
                    ' UpdateRegSettings.
                    Case Print_Forms.Form_01AESIC
                        objMargin = crForm01AESIC.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crForm01AESIC.PrintOptions.ApplyPageMargins(objMargin)
                        crForm01AESIC.PrintOptions.PrinterName = strPrinterName
                        crForm01AESIC.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    ' PT_Karnataka prints crKtkPTForm. Its settings are loaded and saved under the
                    ' "Form 5AKTK" and "Form No 5AKTK" names.
                    Case Print_Forms.PT_Karnataka
                        objMargin = crKtkPTForm.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crKtkPTForm.PrintOptions.ApplyPageMargins(objMargin)
                        crKtkPTForm.PrintOptions.PrinterName = strPrinterName
                        crKtkPTForm.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    ' PT_AndraPradesh has no Case in frmPrint_Load or UpdateRegSettings. Margins
                    ' and copies start from the designer defaults on each open, and edits to them
                    ' are not kept after the form closes.
                    Case Print_Forms.PT_AndraPradesh
                        objMargin = crAndrPradForm.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crAndrPradForm.PrintOptions.ApplyPageMargins(objMargin)
                        crAndrPradForm.PrintOptions.PrinterName = strPrinterName
                        crAndrPradForm.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    ' ESIC_Employer_Registration prints crESICReg. Its stored left margin name
                    ' uses a lowercase "registration", spelled the same way on load and on save.
                    Case Print_Forms.ESIC_Employer_Registration
                        objMargin = crESICReg.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crESICReg.PrintOptions.ApplyPageMargins(objMargin)
                        crESICReg.PrintOptions.PrinterName = strPrinterName
                        crESICReg.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.PFWithdrawal_Form
                        objMargin = crFormPFWithdrawal.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crFormPFWithdrawal.PrintOptions.ApplyPageMargins(objMargin)
                        crFormPFWithdrawal.PrintOptions.PrinterName = strPrinterName
                        crFormPFWithdrawal.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.PFRegistration_Form
                        objMargin = crFormPFRegistration.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crFormPFRegistration.PrintOptions.ApplyPageMargins(objMargin)
                        crFormPFRegistration.PrintOptions.PrinterName = strPrinterName
                        crFormPFRegistration.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Nomination_Form
                        objMargin = crFormNomination.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crFormNomination.PrintOptions.ApplyPageMargins(objMargin)
                        crFormNomination.PrintOptions.PrinterName = strPrinterName
                        crFormNomination.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Form_Prffissional_Tax
                        objMargin = crFormProfession.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crFormProfession.PrintOptions.ApplyPageMargins(objMargin)
                        crFormProfession.PrintOptions.PrinterName = strPrinterName
                        crFormProfession.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Form_16
                        objMargin = crForm16.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crForm16.PrintOptions.ApplyPageMargins(objMargin)
                        crForm16.PrintOptions.PrinterName = strPrinterName
                        crForm16.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.PF_Form_10C
                        objMargin = crPFForm10c.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crPFForm10c.PrintOptions.ApplyPageMargins(objMargin)
                        crPFForm10c.PrintOptions.PrinterName = strPrinterName
                        crPFForm10c.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    ' ESIC_Challan prints crFormEsicChallan. Its copies are stored under "ESIC
                    ' Challan Registration Copies", a name that differs in form from its other
                    ' three stored names.
                    Case Print_Forms.ESIC_Challan
                        objMargin = crFormEsicChallan.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crFormEsicChallan.PrintOptions.ApplyPageMargins(objMargin)
                        crFormEsicChallan.PrintOptions.PrinterName = strPrinterName
                        crFormEsicChallan.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Form_Employer_PT_Registration
                        objMargin = crFormEmployerRegi.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crFormEmployerRegi.PrintOptions.ApplyPageMargins(objMargin)
                        crFormEmployerRegi.PrintOptions.PrinterName = strPrinterName
                        crFormEmployerRegi.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Form_Challan8
                        objMargin = crFormChallan8.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crFormChallan8.PrintOptions.ApplyPageMargins(objMargin)
                        crFormChallan8.PrintOptions.PrinterName = strPrinterName
                        crFormChallan8.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Form12A
                        objMargin = crForm12A.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crForm12A.PrintOptions.ApplyPageMargins(objMargin)
                        crForm12A.PrintOptions.PrinterName = strPrinterName
                        crForm12A.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Challan_280
                        objMargin = crChallan280.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crChallan280.PrintOptions.ApplyPageMargins(objMargin)
                        crChallan280.PrintOptions.PrinterName = strPrinterName
                        crChallan280.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Challan_281
                        objMargin = crChallan281.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crChallan281.PrintOptions.ApplyPageMargins(objMargin)
                        crChallan281.PrintOptions.PrinterName = strPrinterName
                        crChallan281.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Form_10
                        objMargin = crForm10.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crForm10.PrintOptions.ApplyPageMargins(objMargin)
                        crForm10.PrintOptions.PrinterName = strPrinterName
                        crForm10.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    ' Form_5 has no Case in frmPrint_Load or UpdateRegSettings, so its settings
                    ' behave like those of PT_AndraPradesh: designer defaults on each open, and
                    ' nothing stored.
                    Case Print_Forms.Form_5
                        objMargin = crForm5.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crForm5.PrintOptions.ApplyPageMargins(objMargin)
                        crForm5.PrintOptions.PrinterName = strPrinterName
                        crForm5.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    Case Print_Forms.Form_Challan_For_Employee
                        ' This form prints in four passes. Before each pass,
                        ' PrintPFChallanInQuadriplicateFashion receives the pass number 1 to 4.
                        ' Each pass prints intCopies copies, so 2 copies gives 8 printed reports
                        ' in all. Margins and printer are set again on every pass.
                        For intJ = 1 To 4
                            ' This call comes before the margins are read. Anything it changes in
                            ' crChallanFormEPF for pass intJ is therefore in place before that
                            ' pass prints.
                            frmChallanForEmployeePF.PrintPFChallanInQuadriplicateFashion(intJ)
                            ' The margins are read again from the report on every pass, not once
                            ' before the loop. Each pass then applies the same top and left values
                            ' to whatever the report holds at that moment.
                            objMargin = crChallanFormEPF.PrintOptions.PageMargins
                            objMargin.topMargin = lngTopMargin
                            objMargin.leftMargin = lngLeftMargin
                            crChallanFormEPF.PrintOptions.ApplyPageMargins(objMargin)
                            crChallanFormEPF.PrintOptions.PrinterName = strPrinterName
                            ' If this call throws on any pass, the loop ends and the Catch logs
                            ' the message. Passes that already printed stay printed, and the
                            ' remaining passes do not run. For example, an error on pass 2 leaves
                            ' pass 1 printed and skips passes 3 and 4.
                            crChallanFormEPF.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)
                        Next intJ

                    ' Annual_Return2 prints crAnnualReturn2. Its stored names begin "Annual return
                    ' 2" for the pre-printed flag and "Annual Return 2" for the others.
                    Case Print_Forms.Annual_Return2
                        objMargin = crAnnualReturn2.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crAnnualReturn2.PrintOptions.ApplyPageMargins(objMargin)
                        crAnnualReturn2.PrintOptions.PrinterName = strPrinterName
                        crAnnualReturn2.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                    ' Annual_Return1 prints through crForm6A, whose name does not follow the enum.
                    ' Its settings use the "Annual Return 1" names.
                    Case Print_Forms.Annual_Return1
                        objMargin = crForm6A.PrintOptions.PageMargins
                        objMargin.topMargin = lngTopMargin
                        objMargin.leftMargin = lngLeftMargin
                        crForm6A.PrintOptions.ApplyPageMargins(objMargin)
                        crForm6A.PrintOptions.PrinterName = strPrinterName
                        crForm6A.PrintToPrinter(intCopies, chkCollate.Checked, intStartPage, intStopPage)

                End Select
            Catch ex As Exception
                ' Errors from setting margins or printing are logged and not rethrown.
                Call LogError(ex.Message, "cmdPrint_Click", True)
            Finally
                ' This runs after success, after an error and after the licence message, so every
                ' path past the printer dialog closes this form.
                Me.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Restores the saved pre-printed flag, margins and copies for the selected form. Each stored
    ''' value goes through Val, so anything Val cannot read as a number gives 0.
    ''' </summary>
    Private Sub frmPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the shared theme flag is set, the background and all three buttons take their
        ' images from buttons on frmAttaindenceRegForm. This keeps the look the same as that form.
        ' When the flag is off, the designer images stay.
        If blnApplyColorTheme Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            cmdOk.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            cmdPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            cmdCancel.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        ' The status label is set to one page on every load. No shown code changes it later,
        ' including after a range is typed.
        lblStatus.Text = "Total Page(s): 1"
        ' A form with no Case here keeps the designer defaults: 5 mm margins, 1 copy, pre-printed
        ' unchecked.
        Select Case bytePrintForm
            ' Each Case reads four values from the same key and differs only in the value names.
            ' The Select runs once per load, so the controls show whatever was last saved for the
            ' form chosen by bytePrintForm.
            Case Print_Forms.Form_01AESIC
                ' Setting Checked from code does not raise the CheckBox Click event. Restoring the
                ' saved flag here therefore leaves blnFormRegSettingChanged False.
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Factory Inormation Form PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Factory Inormation Form Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Factory Inormation Form Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Factory Inormation Form Copies"))

            ' Form_5ESIC uses the "Return Contibutin Form" names. Because the saved value is found
            ' only by its exact text, the spelling must stay the same here and in
            ' UpdateRegSettings.
            Case Print_Forms.Form_5ESIC
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Contibutin Form PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Contibutin Form Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Contibutin Form Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Contibutin Form Copies"))

            Case Print_Forms.Form_5AESIC
                ' For Form_5AESIC, the pre-printed name "ESIC Form PrePrinted" has one space,
                ' while the margin and copies names below have two spaces after "ESIC". Each name
                ' is matched separately on save.
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Form PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC  Form Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC  Form Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC  Form Copies"))

            Case Print_Forms.Form_1AESIC
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Declaration Form PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Declaration Form Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Declaration Form Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Declaration Form Copies"))

            Case Print_Forms.formNo_2ESIC
                ' The backslash is part of the value name text and is passed unchanged to
                ' GetKeyValue. UpdateRegSettings passes the identical text to SetKeyValue.
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Addition\Deletion Form PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Addition\Deletion Form Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Addition\Deletion Form Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Addition\Deletion Form Copies"))

            Case Print_Forms.FormFamilyDeclaration
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Declaration Form PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Declaration Form Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Declaration Form Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Declaration Form Copies"))

            Case Print_Forms.Form_3ESIC
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Declaration Form PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Declaration Form Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Declaration Form Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Declaration Form Copies"))

            ' cmdPrint_Click has no Case for Form_24Q, and the same holds for Form_26Q, Form_16A
            ' and Challan_282. For these values the dialog loads and stores settings, while Print
            ' closes the form without printing.
            Case Print_Forms.Form_24Q
                ' Any value Val reads as nonzero checks the box. UpdateRegSettings writes
                ' CheckState, which is 0 for Unchecked and 1 for Checked.
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form 24Q PrePrinted")) <> 0, True, False)
                ' Assigning Value outside the control's Minimum to Maximum throws
                ' ArgumentOutOfRangeException. The designer leaves the margin and copies controls
                ' at the default range of 0 to 100. Setting Value here raises no Leave, so loading
                ' alone never marks settings as changed.
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 24 Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 24 Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form 24Q Copies"))

            Case Print_Forms.Form_26Q
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 26Q PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 26Q Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 26Q Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 26Q Copies"))

            Case Print_Forms.PF_Form_10C
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Form10C PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Form10C Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Form10C Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Form10C Copies"))

            Case Print_Forms.ESIC_Challan
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Challan PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Challan Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Challan Left Margin"))
                ' The copies for ESIC_Challan are read from "ESIC Challan Registration Copies",
                ' not "ESIC Challan Copies". UpdateRegSettings writes the same name.
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Challan Registration Copies"))

            Case Print_Forms.Form_Employer_PT_Registration
                ' Registry names must match UpdateRegSettings character for character, including
                ' doubled spaces and spellings such as "Regiatration". Otherwise a value is
                ' written under one name and read from another.
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Employer Regiatration  PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Employer Registration Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Employer Registration Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Employer Registration Copies"))

            Case Print_Forms.Form_Challan8
                ' "FormChallan8  PrePrinted" has no space inside "FormChallan8" and two spaces
                ' before "PrePrinted". The margins use "Form Challan8". All three forms of the
                ' name appear the same way on save.
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "FormChallan8  PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Challan8 Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Challan8 Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "FormChallan8 Copies"))

            Case Print_Forms.PT_Karnataka
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form 5AKTK PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 5AKTK Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 5AKTK Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 5AKTK Copies"))

            Case Print_Forms.ESIC_Employer_Registration
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Registration PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Registration Top Margin"))
                ' The left margin name uses a lowercase "registration". It is spelled the same way
                ' in UpdateRegSettings, so load and save use one stored value.
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC registration Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Registration Copies"))

            Case Print_Forms.PFWithdrawal_Form
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Withdrawal Form PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Withdrawal Form Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Withdrawal Form Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Withdrawal Form Copies"))

            Case Print_Forms.PFRegistration_Form
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Reg Form PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Reg Form Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Reg Form Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Reg Form Copies"))

            Case Print_Forms.Nomination_Form
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Nomination Form PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Nomination Form Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Nomination Form Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Nomination Form Copies"))

            Case Print_Forms.Form_Prffissional_Tax
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Profession Tax PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Profession Tax Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Profession Tax Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Profession Tax Copies"))

            ' Form_16A keeps its pre-printed flag under "Form 16A PrePrinted". Form_16 uses a
            ' different name further down, so the two forms do not share this setting.
            Case Print_Forms.Form_16A
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form 16A PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 16A Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 16A Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form 16A Copies"))

            Case Print_Forms.Form12A
                ' The pre-printed name "Form12A  PrePrinted" has two spaces. The margins use "Form
                ' No. 12A" with a period, so a change to either pattern must be made on load and
                ' on save alike.
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form12A  PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 12A Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 12A Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form12A Copies"))

            Case Print_Forms.Challan_280
                ' "CHALLAN 280  PrePrinted" is in capitals with two spaces, while the margins and
                ' copies use "Challan 280". Each name is kept exactly as UpdateRegSettings writes
                ' it.
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "CHALLAN 280  PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 280 Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 280 Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 280 Copies"))

            Case Print_Forms.Challan_281
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 281  PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 281 Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 281 Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 281 Copies"))

            ' Challan_282 keeps its own four stored values, separate from Challan_280 and
            ' Challan_281, even though it has no Case in cmdPrint_Click.
            Case Print_Forms.Challan_282
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 282  PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 282 Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 282 Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 282 Copies"))

            Case Print_Forms.Form_16
                ' Form_16 reads its pre-printed flag from "Form16A  PrePrinted" with two spaces, a
                ' separate value from Form_16A's "Form 16A PrePrinted". Both this line and its
                ' counterpart in UpdateRegSettings must change together.
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form16A  PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No16 Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No16 Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form16 Copies"))

            Case Print_Forms.Annual_Return2
                ' For the annual returns, the pre-printed name uses a lowercase "return" and two
                ' spaces, while the margins and copies use "Return" with single spaces.
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual return 2  PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 2 Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 2 Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 2 Copies"))

            Case Print_Forms.Annual_Return1
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual return 1  PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 1 Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 1 Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 1 Copies"))

            ' One set of margins and copies is stored for the combined challan. cmdPrint_Click
            ' applies that single set to each of its four passes.
            Case Print_Forms.Form_Challan_For_Employee
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Combined Challan Form PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Combined Challan Form Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Combined Challan Form Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Combined Challan Form Copies"))

            Case Print_Forms.Form_10
                ' Form_10 keeps all four values under names starting "Form No. 10", including the
                ' period. cmdPrint_Click prints it through crForm10.
                chkPrePrinted.Checked = IIf(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 10 PrePrinted")) <> 0, True, False)
                ctlTopMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 10 Top Margin"))
                ctlLeftMargin.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 10 Left Margin"))
                ctlNoofCopies.Value = Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 10 Copies"))
        End Select
    End Sub

    ''' <summary>
    ''' Writes the current pre-printed state, margins and copies for the selected form. A form with
    ''' no Case here is not saved. Margins are stored in millimetres as shown, not in twips, and
    ''' each name must stay identical to the one frmPrint_Load reads.
    ''' </summary>
    Private Sub UpdateRegSettings()
        ' This is called only from cmdPrint_Click and cmdOk_Click, and only when
        ' blnFormRegSettingChanged is True. It writes all four values for the current form,
        ' whichever control set the flag. Values not in a Case are not written.
        Select Case bytePrintForm
            Case Print_Forms.Form_01AESIC
                ' CheckState is stored as its numeric value, 0 or 1 here. Load treats any nonzero
                ' value as checked.
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Factory Inormation Form PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Factory Inormation Form Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Factory Inormation Form Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Factory Inormation Form Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_5ESIC
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Contibutin Form PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Contibutin Form Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Contibutin Form Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Contibutin Form Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_5AESIC
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Form PrePrinted", chkPrePrinted.CheckState)
                ' These names have two spaces after "ESIC" to match frmPrint_Load. The pre-printed
                ' name above has one space, also as frmPrint_Load reads it.
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC  Form Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC  Form Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC  Form Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_1AESIC
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Declaration Form PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Declaration Form Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Declaration Form Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Declaration Form Copies", ctlNoofCopies.Value)

            Case Print_Forms.formNo_2ESIC
                ' The backslash in "Addition\Deletion" is written as part of the value name,
                ' exactly as frmPrint_Load reads it.
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Addition\Deletion Form PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Addition\Deletion Form Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Addition\Deletion Form Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Addition\Deletion Form Copies", ctlNoofCopies.Value)

            Case Print_Forms.FormFamilyDeclaration
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Declaration Form PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Declaration Form Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Declaration Form Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Family Declaration Form Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_3ESIC
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Declaration Form PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Declaration Form Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Declaration Form Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Return Declaration Form Copies", ctlNoofCopies.Value)
            ' PT_Karnataka writes the "Form 5AKTK" flag and "Form No 5AKTK" margins and copies,
            ' matching the names frmPrint_Load reads for it.
            Case Print_Forms.PT_Karnataka
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form 5AKTK PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 5AKTK Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 5AKTK Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 5AKTK Copies", ctlNoofCopies.Value)
            Case Print_Forms.ESIC_Employer_Registration
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Registration PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Registration Top Margin", ctlTopMargin.Value)
                ' The lowercase "registration" in this name matches the one frmPrint_Load reads
                ' for the left margin.
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC registration Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Registration Copies", ctlNoofCopies.Value)

            Case Print_Forms.PFWithdrawal_Form
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Withdrawal Form PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Withdrawal Form Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Withdrawal Form Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Withdrawal Form Copies", ctlNoofCopies.Value)

            Case Print_Forms.PFRegistration_Form
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Reg Form PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Reg Form Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Reg Form Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Reg Form Copies", ctlNoofCopies.Value)

            Case Print_Forms.Nomination_Form
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Nomination Form PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Nomination Form Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Nomination Form Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Nomination Form Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_Prffissional_Tax
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Profession Tax PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Profession Tax Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Profession Tax Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Profession Tax Copies", ctlNoofCopies.Value)


            ' Form_16A writes "Form 16A PrePrinted" with one space. Form_16 writes its own flag
            ' under a separate two-space name, so saving one form never changes the other's flag.
            Case Print_Forms.Form_16A
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form 16A PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 16A Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 16A Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form 16A Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_24Q
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form 24Q PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 24 Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 24 Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form 24Q Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_26Q
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 26Q PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 26Q Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 26Q Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No 26Q Copies", ctlNoofCopies.Value)

            Case Print_Forms.PF_Form_10C
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Form10C PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Form10C Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Form10C Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "PF Form10C Copies", ctlNoofCopies.Value)

            Case Print_Forms.ESIC_Challan
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Challan PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Challan Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Challan Left Margin", ctlLeftMargin.Value)
                ' The copies name for ESIC_Challan includes "Registration", as frmPrint_Load
                ' expects.
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "ESIC Challan Registration Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_Employer_PT_Registration
                ' "Regiatration" with two spaces before "PrePrinted" is the name frmPrint_Load
                ' reads. The three names below use the regular "Registration".
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Employer Regiatration  PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Employer Registration Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Employer Registration Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Employer Registration Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_Challan8
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "FormChallan8  PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Challan8 Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form Challan8 Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "FormChallan8 Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form12A
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form12A  PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 12A Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 12A Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form12A Copies", ctlNoofCopies.Value)

            Case Print_Forms.Challan_280
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "CHALLAN 280  PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 280 Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 280 Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 280 Copies", ctlNoofCopies.Value)

            Case Print_Forms.Challan_281
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 281  PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 281 Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 281 Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 281 Copies", ctlNoofCopies.Value)

            Case Print_Forms.Challan_282
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 282  PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 282 Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 282 Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Challan 282 Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_16
                ' Form_16 writes its flag to "Form16A  PrePrinted", the same two-space name it
                ' reads on load, and uses "Form No16" for its margins.
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form16A  PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No16 Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No16 Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form16 Copies", ctlNoofCopies.Value)

            Case Print_Forms.Annual_Return2
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual return 2  PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 2 Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 2 Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 2 Copies", ctlNoofCopies.Value)

            Case Print_Forms.Annual_Return1
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual return 1  PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 1 Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 1 Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Annual Return 1 Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_Challan_For_Employee
                ' The combined challan settings are written once per save, even though printing
                ' uses them for four passes.
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Combined Challan Form PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Combined Challan Form Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Combined Challan Form Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Combined Challan Form Copies", ctlNoofCopies.Value)

            Case Print_Forms.Form_10
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 10 PrePrinted", chkPrePrinted.CheckState)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 10 Top Margin", ctlTopMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 10 Left Margin", ctlLeftMargin.Value)
                SetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Form No. 10 Copies", ctlNoofCopies.Value)
        End Select
    End Sub

    ''' <summary>
    ''' These flags only record that a control may have changed. Any save rewrites all four values
    ''' for the form. Click covers both mouse and Space-bar toggling of the checkbox.
    ''' </summary>
    Private Sub chkPrePrinted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrePrinted.Click
        ' Clicking the box, with the mouse or the Space bar, marks settings to be saved. Setting
        ' Checked from frmPrint_Load does not run this handler.
        blnFormRegSettingChanged = True
    End Sub

    ''' <summary>
    ''' Leave fires when focus moves off the control, including when a button is clicked. That way a
    ''' value typed or spun just before OK or Print is still saved. It also fires when the value did
    ''' not change, which only causes a redundant write.
    ''' </summary>
    Private Sub ctlLeftMargin_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlLeftMargin.Leave
        ' Leaving the left-margin control, by Tab or by clicking OK or Print, marks settings to be
        ' saved. The save happens later, inside the OK or Print handler.
        blnFormRegSettingChanged = True
    End Sub

    ''' <summary>
    ''' Leaving the copies control marks all four settings for saving, because UpdateRegSettings
    ''' writes the flag, both margins and the copies together.
    ''' </summary>
    Private Sub ctlNoofCopies_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlNoofCopies.Leave
        blnFormRegSettingChanged = True
    End Sub

    ''' <summary>
    ''' Leaving the top-margin control sets the same flag as the other handlers. Values assigned in
    ''' frmPrint_Load do not raise Leave, so loading alone never triggers a save.
    ''' </summary>
    Private Sub ctlTopMargin_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlTopMargin.Leave
        blnFormRegSettingChanged = True
    End Sub

    ''' <summary>
    ''' Picking either page-range option turns collation back on, overriding an earlier uncheck.
    ''' </summary>
    Private Sub optNormalSequences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNormalSequences.Click
        ' Choosing all pages re-checks Collate. An uncheck made before picking this option is
        ' therefore lost, while one made after it stays.
        chkCollate.Checked = True
    End Sub

    ''' <summary>
    ''' Choosing a page range re-checks Collate as well. The range text itself is read only when
    ''' Print is clicked.
    ''' </summary>
    Private Sub optSelectedSequence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSelectedSequence.Click
        chkCollate.Checked = True
    End Sub

    ''' <summary>
    ''' Saves any flagged changes and closes without printing.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' The save runs before the close. If UpdateRegSettings throws, there is no Try here, so
        ' the exception leaves this handler and the form is not closed.
        If blnFormRegSettingChanged Then Call UpdateRegSettings()
        ' Only the flagged save happens on this path. No printer dialog is shown and no report is
        ' printed.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without saving any change made in this dialog.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Flagged changes are dropped because UpdateRegSettings is not called. The next open of
        ' this dialog reloads the last saved values.
        Me.Close()
    End Sub
End Class
