' Lets the user pick a financial year and then builds certificates from TDS data for one of three
' registers, chosen by the shared intCertificateRegister value. Choosing a year clears the quarter
' grid (sprPartyList) and fills it. Rows 0 to 3 stand for Q1 to Q4: column 1 is ticked when the
' quarter has data, and column 2 holds its return type. The same step loads the joined TDS detail
' and challan rows into dsCertificate, and the distinct quarter and return-type pairs into
' dtQuarterPresent. The Save button then hands off to a generation routine for the register.
' Ticking a quarter re-runs the generation-type handler, so the year must be chosen before either
' step can find data.
Option Strict OFF
Option Explicit ON

Imports TaxProUpdate
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Data.SqlClient
Imports System.Data.OleDb

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports System.Math
Imports TeamNet.Data.FileExport

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.CalcEngine
Imports FarPoint.Excel

Partial Public Class frmBulkFormGeneration
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents cboCertificateGenerationType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents sprPartyList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprPartyList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCertificateList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCertificateList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Adapter for the most recent detail query; it is set to Nothing at the start of every year
    ''' change before a new one is built.
    ''' </summary>
    Private adCertificate As SqlDataAdapter
    ''' <summary>
    ''' Only ever holds the "CertificateDetails" table. Clear empties its rows but keeps the table,
    ''' so each Fill refills the same Tables(0).
    ''' </summary>
    Private dsCertificate As New DataSet
    ''' <summary>
    ''' Distinct Quarter and ReturnType pairs from the loaded details. Each load replaces it with a
    ''' new table from ToTable.
    ''' </summary>
    Private dtQuarterPresent As New DataTable
    Private strColumnName() As String
    ''' <summary>
    ''' Loop counter kept at form level and reused by the quarter loop.
    ''' </summary>
    Private I As Integer
#End Region

    Private Sub frmBulkFormGeneration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With the colour theme on, the panel, form and button backgrounds are copied from the
        ' buttons of frmAttaindenceRegForm, so that form must be reachable when this one loads.
        If blnApplyColorTheme = True Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnSave.BackgroundImageLayout = ImageLayout.Stretch
            btnExit.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnExit.BackgroundImageLayout = ImageLayout.Stretch
        End If

        ' A Label shows "&" as an access-key marker, so each "&" is doubled to show the deductor's
        ' full name as typed.
        lblDeductorName.Text = Replace(frmOrganisationIndex.txtFirstName.Text _
                                & Space(1) & frmOrganisationIndex.txtMiddleName.Text _
                                & Space(1) & frmOrganisationIndex.txtLastName.Text, "&", "&&")


        ' The year list comes from the organisation form; no year is selected yet, so no data is
        ' loaded until one is.
        cboFY.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
        ' For the new Form 16 register, "Annual" is the only generation type. The year follows the
        ' assessment year chosen on frmForm16New, and setting SelectedIndex raises
        ' cboFY_SelectedIndexChanged whenever the index changes.
        If intCertificateRegister = CERTIFICATEREGISTER.Form16new Then
            cboCertificateGenerationType.Items.Clear()
            cboCertificateGenerationType.Items.Add("Annual")
            cboFY.SelectedIndex = frmForm16New.cboAssessmentYear.SelectedIndex
        End If

    End Sub


    ''' <summary>
    ''' Resets the grid and data for the new year, then fills them per register. FORM16A takes
    ''' quarter ticks from the detail rows themselves. The two Form 16 registers take ticks from a
    ''' separate query, then load details and select the first generation type.
    ''' </summary>
    Private Sub cboFY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        Try
            Cursor = Cursors.WaitCursor
            adCertificate = Nothing
            dsCertificate.Clear()
            dtQuarterPresent.Clear()
            ' Clears values only, in rows 0 to 3 and columns 1 to 2, which are the quarter ticks
            ' and return types. Rows 4 and 5 are left untouched.
            sprPartyList_Sheet1.ClearRange(0, 1, 4, 2, True)
            ' Clears columns 0 to 3 from row 6 down, taking NonEmptyRowCount as the row count, so
            ' rows written by an earlier load are wiped.
            sprPartyList_Sheet1.ClearRange(6, 0, sprPartyList_Sheet1.NonEmptyRowCount, 4, True)
            ' This check runs after clearing, so removing the year selection leaves an empty grid.
            ' The Finally block still resets the cursor.
            If cboFY.SelectedIndex = -1 Then Exit Sub
            If intCertificateRegister = CERTIFICATEREGISTER.FORM16A Then
                'Form26Q certificate register : All challan having SrNo in master (Form 26Q Challan Details) table will be shown.
                'SrNo field contain Row ID from Form 26Q TDS Details table.
                StrSql = "Select A.*,B.* From [Form 26Q TDS Details] A INNER JOIN ( Select Quarter,ReturnType,SectionCode,Interest,Other, " & _
                       " ChqNo,BankBranchCode,DateOfChallan,ChallanNo,SrNo  From [Form 26Q Challan Details] " & _
                       " Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY  And SrNo Is Not Null And SrNo <> 0) B " & _
                       " On A.ChallanRowNo=B.SrNo And A.Quarter=B.Quarter And A.ReturnType=B.ReturnType " & _
                       " Where  A.AY=@AY And A.AssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(A.UpdationMode) <> 'DELETE' " & _
                       " Order By A.Quarter,A.ReturnType,A.DudecteePAN,A.DudecteeName"

                adCertificate = New SqlDataAdapter(StrSql, cnTpForms)
                ' The parameter is the last four characters of the year text. For a text ending in
                ' "2024", @AY is "2024".
                adCertificate.SelectCommand.Parameters.AddWithValue("@AY", VB.Right(cboFY.Text, 4))
                ' Both sides of the join have Quarter and ReturnType columns. Fill renames the
                ' second copy, so "Quarter" and "ReturnType" below refer to the TDS detail
                ' columns.
                adCertificate.Fill(dsCertificate, "CertificateDetails")
                If dsCertificate.Tables(0).Rows.Count > 0 Then
                    strColumnName = New String() {"Quarter", "ReturnType"}
                    ' ToTable with distinct = True keeps one row per Quarter and ReturnType pair,
                    ' in the order the query returned them.
                    dtQuarterPresent = dsCertificate.Tables(0).DefaultView.ToTable(True, strColumnName)
                    If dtQuarterPresent.Rows.Count > 0 Then

                        ' Each quarter found ticks its row. If a quarter has more than one return
                        ' type, the pair that comes later overwrites column 2.
                        For I = 0 To dtQuarterPresent.Rows.Count - 1
                            ' With Option Strict Off, the object value is compared as a string,
                            ' and quarter values other than Q1 to Q4 change nothing.
                            Select Case dtQuarterPresent.Rows(I).Item("Quarter")
                                Case "Q1"
                                    sprPartyList_Sheet1.Cells(0, 1).Value = True
                                    ' Item(1) is ReturnType, because ToTable orders columns as
                                    ' listed in strColumnName.
                                    sprPartyList_Sheet1.Cells(0, 2).Text = dtQuarterPresent.Rows(I).Item(1)
                                Case "Q2"
                                    sprPartyList_Sheet1.Cells(1, 1).Value = True
                                    sprPartyList_Sheet1.Cells(1, 2).Text = dtQuarterPresent.Rows(I).Item(1)
                                Case "Q3"
                                    sprPartyList_Sheet1.Cells(2, 1).Value = True
                                    sprPartyList_Sheet1.Cells(2, 2).Text = dtQuarterPresent.Rows(I).Item(1)
                                Case "Q4"
                                    sprPartyList_Sheet1.Cells(3, 1).Value = True
                                    sprPartyList_Sheet1.Cells(3, 2).Text = dtQuarterPresent.Rows(I).Item(1)
                            End Select
                        Next
                    End If
                End If

            ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16Corporate Then
                'Form24Q certificate register show details of all uploaded challan
                'This reader is used to populate quarter detail.
                StrSql = "Select Quarter , ReturnType,PreviousRRRNo From [Form No 24Q] " & _
                         "Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY =@AY Order by Quarter"

                ' Quarter ticks for this register come from the Form No 24Q return rows, not from
                ' the detail rows loaded afterward.
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@AY", VB.Right(cboFY.Text, 4))
                Using sqlrdr As SqlClient.SqlDataReader = sqlCmdTPForms.ExecuteReader
                Do While sqlrdr.Read
                    Select Case sqlrdr.Item("Quarter")
                        Case "Q1"
                            sprPartyList_Sheet1.Cells(0, 1).Value = True
                            sprPartyList_Sheet1.Cells(0, 2).Text = sqlrdr.Item("ReturnType")

                        Case "Q2"
                            sprPartyList_Sheet1.Cells(1, 1).Value = True
                            sprPartyList_Sheet1.Cells(1, 2).Text = sqlrdr.Item("ReturnType")

                        Case "Q3"
                            sprPartyList_Sheet1.Cells(2, 1).Value = True
                            sprPartyList_Sheet1.Cells(2, 2).Text = sqlrdr.Item("ReturnType")

                        Case "Q4"
                            sprPartyList_Sheet1.Cells(3, 1).Value = True
                            sprPartyList_Sheet1.Cells(3, 2).Text = sqlrdr.Item("ReturnType")

                    End Select

                Loop
                End Using


                'Form24Q certificate register show details of all uploaded challan
                StrSql = "Select A.*,B.* From [Form 24Q TDS Details] A INNER JOIN " & _
                        "(Select Quarter,ReturnType,SectionCode,Interest,Other, " & _
                        "ChqNo,BankBranchCode,DateOfChallan,ChallanNo,SrNo From [Form 24Q Challan Details]  " & _
                        "Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY =@AY And " & _
                        " SrNo Is Not Null And SrNo <> 0 ) B On A.ChallanRowNo=B.SrNo And A.Quarter=B.Quarter And A.ReturnType=B.ReturnType " & _
                        " Where A.AssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.AY=@AY And Upper(A.UpdationMode)<>'DELETE' " & _
                        " Order By A.Quarter,A.Returntype,A.DudecteePAN,A.DudecteeName"
                adCertificate = New SqlDataAdapter(StrSql, cnTpForms)
                adCertificate.SelectCommand.Parameters.AddWithValue("@AY", VB.Right(cboFY.Text, 4))

                adCertificate.Fill(dsCertificate, "CertificateDetails")
                ' Unlike FORM16A, the quarter grid is not rebuilt from these pairs; they are only
                ' kept in dtQuarterPresent for later steps.
                If dsCertificate.Tables(0).Rows.Count > 0 Then
                    strColumnName = New String() {"Quarter", "ReturnType"}
                    dtQuarterPresent = dsCertificate.Tables(0).DefaultView.ToTable(True, strColumnName)
                End If
                ' Selecting the first generation type raises its SelectedIndexChanged handler when
                ' the index changes, so the certificate list is rebuilt for the new year.
                cboCertificateGenerationType.SelectedIndex = 0

            ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16new Then
                'Form24Q certificate register show details of all uploaded challan
                StrSql = "Select Quarter ,ReturnType From [Form 24Q Challan Details] " & _
                         "Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY =@AY Order by Quarter,ReturnType"

                ' Here the quarter ticks come from the challan rows of Form 24Q. There can be
                ' several rows per quarter, so later rows overwrite column 2.
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@AY", VB.Right(cboFY.Text, 4))
                Using sqlrdr As SqlClient.SqlDataReader = sqlCmdTPForms.ExecuteReader
                Do While sqlrdr.Read
                    ' A DBNull return type becomes "" so the comparison below works on a string.
                    Dim revstat As String = IIf(IsDBNull(sqlrdr.Item("ReturnType")), "", sqlrdr.Item("ReturnType"))
                    Select Case sqlrdr.Item("Quarter")
                        Case "Q1"
                            sprPartyList_Sheet1.Cells(0, 1).Value = True
                            If revstat = "Revised" Then
                                sprPartyList_Sheet1.Cells(0, 2).Text = "Revised"
                            Else
                                sprPartyList_Sheet1.Cells(0, 2).Text = sqlrdr.Item("ReturnType")
                            End If


                        Case "Q2"
                            sprPartyList_Sheet1.Cells(1, 1).Value = True
                            If revstat = "Revised" Then
                                sprPartyList_Sheet1.Cells(1, 2).Text = "Revised"
                            Else
                                sprPartyList_Sheet1.Cells(1, 2).Text = sqlrdr.Item("ReturnType")
                            End If

                        Case "Q3"
                            sprPartyList_Sheet1.Cells(2, 1).Value = True
                            If revstat = "Revised" Then
                                sprPartyList_Sheet1.Cells(2, 2).Text = "Revised"
                            Else
                                sprPartyList_Sheet1.Cells(2, 2).Text = sqlrdr.Item("ReturnType")
                            End If


                        Case "Q4"
                            sprPartyList_Sheet1.Cells(3, 1).Value = True
                            If revstat = "Revised" Then
                                sprPartyList_Sheet1.Cells(3, 2).Text = "Revised"
                            Else
                                sprPartyList_Sheet1.Cells(3, 2).Text = sqlrdr.Item("ReturnType")
                            End If

                    End Select

                Loop
                End Using


                'Form24Q certificate register show details of all uploaded challan

                StrSql = "Select A.*,B.* From [Form 24Q TDS Details] A INNER JOIN " & _
                        "(Select Quarter,ReturnType,SectionCode,Interest,Other, " & _
                        "ChqNo,BankBranchCode,DateOfChallan,ChallanNo,SrNo From [Form 24Q Challan Details]  " & _
                        "Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY =@AY And " & _
                        " SrNo Is Not Null And SrNo <> 0 ) B On A.ChallanRowNo=B.SrNo And A.Quarter=B.Quarter And A.ReturnType=B.ReturnType " & _
                        " Where A.AssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.AY=@AY And Upper(A.UpdationMode)<>'DELETE' " & _
                        " Order By A.Quarter,A.Returntype,A.DudecteePAN,A.DudecteeName"
                adCertificate = New SqlDataAdapter(StrSql, cnTpForms)
                adCertificate.SelectCommand.Parameters.AddWithValue("@AY", VB.Right(cboFY.Text, 4))

                adCertificate.Fill(dsCertificate, "CertificateDetails")
                If dsCertificate.Tables(0).Rows.Count > 0 Then
                    strColumnName = New String() {"Quarter", "ReturnType"}
                    dtQuarterPresent = dsCertificate.Tables(0).DefaultView.ToTable(True, strColumnName)
                End If
                ' As for the corporate register, this selects the only entry, "Annual", so the
                ' certificate list is reloaded.
                cboCertificateGenerationType.SelectedIndex = 0


            End If

        Catch ex As Exception
            ' Any failure in either query is logged under this handler's name, and the grid stays
            ' as far as it was filled.
            LogError(ex.Message, "cboFY_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The local readers are disposed by their Using blocks. This line closes the shared
            ' reader only if one is set.
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Users in read-only mode cannot generate unless they have admin level.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        ' Both a year and a generation type must be chosen. Only FORM16A and Form16new have a
        ' generation routine here; other registers do nothing on Save.
        If cboFY.SelectedIndex = -1 Or cboCertificateGenerationType.SelectedIndex = -1 Then Exit Sub
        If intCertificateRegister = CERTIFICATEREGISTER.FORM16A Then
            GenerateForm16A()
        ElseIf intCertificateRegister = CERTIFICATEREGISTER.Form16new Then
            GenerateForm16new()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        If blnApplyColorTheme = True Then
            ' The hover and leave effects come from frmAttaindenceRegForm and run only when the
            ' colour theme is on.
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSave)
        End If
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSave)
        End If
    End Sub

    Private Sub btnExit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnExit)
        End If
    End Sub

    Private Sub btnExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnExit)
        End If
    End Sub

    ' Ticking or unticking a quarter (column 1) changes which salary rows the certificate list
    ' holds, so the list is reloaded for the selected generation type.
    Private Sub sprPartyList_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprPartyList.ButtonClicked
        If e.Column <> 1 Then Exit Sub
        ' Runs the generation-type handler directly, with empty event args, so the same reload
        ' logic serves both triggers.
        cboCertificateGenerationType_SelectedIndexChanged(sender, EventArgs.Empty)
    End Sub

    Private Sub sprPartyList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprPartyList.KeyDown
        ' Ctrl+F starts a search in the quarter grid.
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprPartyList, Keys.F)
        End If
        ' N is checked on its own, with or without modifiers, and continues the search (find
        ' next).
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprPartyList, Keys.N)
        End If
    End Sub

    Private Sub sprCertificateList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprCertificateList.KeyDown
        ' Same search keys as the quarter grid, applied to the certificate list.
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprCertificateList, Keys.F)
        End If
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprCertificateList, Keys.N)
        End If
    End Sub

End Class
