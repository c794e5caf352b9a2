' These routines prepare and check the PF challan form's entries. FillDataBeforeSave writes "0"
' into every listed amount textbox that is empty. CheckBeforeSave first sets the shared field
' intPaidStatus from the payment-mode buttons, then checks the establishment code and each masked
' date box in a fixed order. At the first failure it shows a message box and returns False.
' Neither routine reads or writes the database; they change only control text and intPaidStatus.
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports BrivoTra.CLS.FormValidations

Partial Public Class frmChallanForEmployeePF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only boxes whose text is exactly empty are changed. In VB, comparing a string to
    ''' vbNullString with = also matches "". A box holding "150", a single space, or non-numeric
    ''' text keeps its text, so this step alone does not make every field numeric.
    ''' </summary>
    Private Sub FillDataBeforeSave()
        If txtADM1.Text = vbNullString Then
            ' The integer 0 assigned to Text is converted implicitly to the string "0". This
            ' depends on Option Strict being Off, and the same pattern repeats for every field
            ' below.
            txtADM1.Text = 0
        End If
        If txtADM2.Text = vbNullString Then
            txtADM2.Text = 0
        End If
        If txtADM3.Text = vbNullString Then
            txtADM3.Text = 0
        End If
        If txtEER1.Text = vbNullString Then
            txtEER1.Text = 0
        End If
        If txtEER2.Text = vbNullString Then
            txtEER2.Text = 0
        End If
        If txtEER3.Text = vbNullString Then
            txtEER3.Text = 0
        End If
        If txtEER4.Text = vbNullString Then
            txtEER4.Text = 0
        End If
        If txtEER5.Text = vbNullString Then
            txtEER5.Text = 0
        End If
        If txtEEr6.Text = vbNullString Then
            txtEEr6.Text = 0
        End If
        If txtEmployeeContShare1.Text = vbNullString Then
            txtEmployeeContShare1.Text = 0
        End If
        If txtEmployeeContShare2.Text = vbNullString Then
            txtEmployeeContShare2.Text = 0
        End If
        If txtEmployeeContShare3.Text = vbNullString Then
            txtEmployeeContShare3.Text = 0
        End If
        If txtEmployerContShare1.Text = vbNullString Then
            txtEmployerContShare1.Text = 0
        End If
        If txtEmployerContShare2.Text = vbNullString Then
            txtEmployerContShare2.Text = 0
        End If
        If txtEmployerContShare3.Text = vbNullString Then
            txtEmployerContShare3.Text = 0
        End If
        If txtEmpoyerContShare4.Text = vbNullString Then
            txtEmpoyerContShare4.Text = 0
        End If
        If txtESS1.Text = vbNullString Then
            txtESS1.Text = 0
        End If
        If txtESS2.Text = vbNullString Then
            txtESS2.Text = 0
        End If
        If txtESS3.Text = vbNullString Then
            txtESS3.Text = 0
        End If
        If txtINSP1.Text = vbNullString Then
            txtINSP1.Text = 0
        End If
        If txtINSP2.Text = vbNullString Then
            txtINSP2.Text = 0
        End If
        If txtINSP3.Text = vbNullString Then
            txtINSP3.Text = 0
        End If
        If txtIntOnSec2.Text = vbNullString Then
            txtIntOnSec2.Text = 0
        End If
        If txtIntOnSecu1.Text = vbNullString Then
            txtIntOnSecu1.Text = 0
        End If
        If txtMiscPaY1.Text = vbNullString Then
            txtMiscPaY1.Text = 0
        End If
        If txtMiscPay2.Text = vbNullString Then
            txtMiscPay2.Text = 0
        End If
        If txtMiscPay3.Text = vbNullString Then
            txtMiscPay3.Text = 0
        End If
        If txtMiscPay4.Text = vbNullString Then
            txtMiscPay4.Text = 0
        End If
        If txtMiscPay5.Text = vbNullString Then
            txtMiscPay5.Text = 0
        End If
        If txtMiscPay6.Text = vbNullString Then
            txtMiscPay6.Text = 0
        End If
        If txtPart1AmountReceived.Text = vbNullString Then
            txtPart1AmountReceived.Text = 0
        End If
        If txtpart1Total1.Text = vbNullString Then
            txtpart1Total1.Text = 0
        End If
        If txtPart1Total2.Text = vbNullString Then
            txtPart1Total2.Text = 0
        End If
        If txtPart1Total3.Text = vbNullString Then
            txtPart1Total3.Text = 0
        End If
        If txtPart1Total4.Text = vbNullString Then
            txtPart1Total4.Text = 0
        End If
        If txtPart1Total5.Text = vbNullString Then
            txtPart1Total5.Text = 0
        End If
        If txtPart1Total6.Text = vbNullString Then
            txtPart1Total6.Text = 0
        End If
        If txtpart2Total.Text = vbNullString Then
            txtpart2Total.Text = 0
        End If
        If txtPart2Total1.Text = vbNullString Then
            txtPart2Total1.Text = 0
        End If
        If txtPart2Total2.Text = vbNullString Then
            txtPart2Total2.Text = 0
        End If
        If txtPart2Total3.Text = vbNullString Then
            txtPart2Total3.Text = 0
        End If

        If txtPart2Total4.Text = vbNullString Then
            txtPart2Total4.Text = 0
        End If
        If txtpart2Total5.Text = vbNullString Then
            txtpart2Total5.Text = 0
        End If
        If txtPart2Total6.Text = vbNullString Then
            txtPart2Total6.Text = 0
        End If
        If txtPenalDamages1.Text = vbNullString Then
            txtPenalDamages1.Text = 0
        End If
        If txtPenalDameges2.Text = vbNullString Then
            txtPenalDameges2.Text = 0
        End If
        If txtPenalDamages3.Text = vbNullString Then
            txtPenalDamages3.Text = 0
        End If
        If txtpenalDamages4.Text = vbNullString Then
            txtpenalDamages4.Text = 0
        End If
        If txtPenalDamages5.Text = vbNullString Then
            txtPenalDamages5.Text = 0
        End If
        If txtPenalDamages6.Text = vbNullString Then
            txtPenalDamages6.Text = 0
        End If
        If txtTotalPart1.Text = vbNullString Then
            txtTotalPart1.Text = 0
        End If
        If txtTotalSubscriberAC1.Text = vbNullString Then
            txtTotalSubscriberAC1.Text = 0
        End If
        If txtTotalSubscriberAc10.Text = vbNullString Then
            txtTotalSubscriberAc10.Text = 0
        End If
        If txtTotalSubscriberAc21.Text = vbNullString Then
            txtTotalSubscriberAc21.Text = 0
        End If
        If txtTotalWagesAC1.Text = vbNullString Then
            txtTotalWagesAC1.Text = 0
        End If
        If txtTotalWagesAc10.Text = vbNullString Then
            txtTotalWagesAc10.Text = 0
        End If
        If txtTotalWagesAc21.Text = vbNullString Then
            txtTotalWagesAc21.Text = 0
        End If

    End Sub
    ''' <summary>
    ''' The function has no As clause, so its declared return type is Object, even though every path
    ''' stores a Boolean. The checks run top to bottom. Each of them except the last exits at its
    ''' first failure, so the user sees at most one message per call.
    ''' </summary>
    Private Function CheckBeforeSave()

        CheckBeforeSave = True
        ' Cash is tested before Cheque, so Cash gives 1 if both report checked; neither checked
        ' gives 0. The value is set before any validation runs, so intPaidStatus is updated even
        ' when the function later returns False.
        If optCash.Checked = True Then
            intPaidStatus = 1
        ElseIf optCheque.Checked = True Then
            intPaidStatus = 2
        Else
            intPaidStatus = 0
        End If
        CheckBeforeSave = True

        ' Only an exactly empty code is rejected. A code made of spaces passes this test.
        If txtEstablishmentCode.Text = vbNullString Then
            MsgBox("Establishment Code Should Not Blank", MsgBoxStyle.Information)
            CheckBeforeSave = False
            Exit Function
        Else
            CheckBeforeSave = True
        End If

        ' The text "  /  /" is the unfilled mask, and an untouched date box is accepted as
        ' optional. Any other text goes to IsDate, so a partly typed value such as "12/  /" fails
        ' the format check.
        If mskDateOfPayment.Text = "  /  /" Then
            CheckBeforeSave = True
        Else

            ' IsDate parses using the current culture. Whether the first number is read as the day
            ' or the month therefore depends on the machine's regional settings, and the same text
            ' can pass on one machine and fail on another.
            If IsDate(mskDateOfPayment.Text) = False Then
                MsgBox("Imporoper Format For Date of Payment", MsgBoxStyle.Information)
                CheckBeforeSave = False
                Exit Function
            Else
                CheckBeforeSave = True
            End If
        End If
        'presen date
        If mskPart1Presentationdate.Text <> "  /  /" Then
            ' Part 1 dates follow the same rule as the payment date. A blank mask passes, and any
            ' other text must parse as a date or the save check stops here.
            If IsDate(mskPart1Presentationdate.Text) = False Then
                MsgBox("Imporoper Format For Presentation Date", MsgBoxStyle.Information)
                CheckBeforeSave = False
                Exit Function
            Else
                CheckBeforeSave = True
            End If
        Else
            CheckBeforeSave = True
        End If
        'realisation date
        If mskPart1RealisationDate.Text <> "  /  /" Then
            ' The realisation check runs only after the presentation date has passed. An invalid
            ' presentation date therefore hides any error in this field until that one is
            ' corrected.
            If IsDate(mskPart1RealisationDate.Text) = False Then
                MsgBox("Imporoper Format For Realisation Date", MsgBoxStyle.Information)
                CheckBeforeSave = False
                Exit Function
            Else
                CheckBeforeSave = True
            End If
        Else
            CheckBeforeSave = True
        End If

        'realisation date
        If mskPart2RealisationDate.Text <> "  /  /" Then
            ' Part 2 is checked after all of Part 1, with realisation before presentation. This is
            ' the reverse of the Part 1 order, so which message appears first differs between the
            ' two parts.
            If IsDate(mskPart2RealisationDate.Text) = False Then
                MsgBox("Imporoper Format For Realisation Date", MsgBoxStyle.Information)
                CheckBeforeSave = False
                Exit Function
            Else
                CheckBeforeSave = True
            End If
        Else
            CheckBeforeSave = True
        End If
        'presen date
        If mskPArt2PresentaionDate.Text <> "  /  /" Then
            ' This is the final check. A blank mask leaves the result as set by the earlier
            ' checks, which all leave it True when this line is reached.
            If IsDate(mskPArt2PresentaionDate.Text) = False Then
                MsgBox("Imporoper Format For Presentation Date", MsgBoxStyle.Information)
                ' No Exit Function is needed here because nothing follows. The False result goes
                ' straight back to the caller after the message.
                CheckBeforeSave = False
            Else
                CheckBeforeSave = True
            End If
        End If
    End Function
End Class
