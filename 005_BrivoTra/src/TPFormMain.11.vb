' Walks a control tree recursively and gives it one shared look: containers, group boxes, panels
' and check boxes get a transparent background, while buttons get a flat, stretched-image style
' with blue-violet border and text. Two forms, chosen by the form's Name, keep some named buttons
' untouched. Each call handles its own errors by logging and returning, so a failure inside a
' nested container ends only that container's loop, and the caller goes on with its next child.
Imports System.Windows.Forms
Imports BrivoTra.TPFormMain
Imports System.Resources

Partial Module TPFormMain
    ''' <summary>
    ''' cntrlControl is the container being styled and frmForm is the top-level form whose Name
    ''' picks the exclusion list; the same form is passed down unchanged at every level.
    ''' </summary>
    Public Sub InitializeFormSettings(ByRef cntrlControl As Control, ByRef frmForm As Form)
        On Error GoTo PROC_ERR
        ' Every container reached is made transparent here before its children are visited,
        ' including a button that has children.
        cntrlControl.BackColor = Color.Transparent
        Dim strKey As Object
        ' The index is an Object, so Item and members such as FlatStyle and FlatAppearance resolve
        ' by late binding at run time; they succeed because only Button-typed items reach those
        ' lines.
        For strKey = 0 To cntrlControl.Controls.Count - 1
            'get individual form controls and set properties if necessary 
            If cntrlControl.Controls.Item(strKey).HasChildren Then 'first check whether key has controls
                ' Children are styled before the control itself, so a button with children first
                ' becomes transparent in this call and then has its BackColor replaced by
                ' WhiteSmoke below.
                InitializeFormSettings(cntrlControl.Controls.Item(strKey), frmForm)
            End If

            If TypeOf cntrlControl.Controls.Item(strKey) Is Button Then
                Select Case frmForm.Name
                    Case "frmOrganisationIndex"
                        Select Case cntrlControl.Controls.Item(strKey).name
                            ' Buttons named here keep their designer look, because the empty Case
                            ' branch changes nothing.
                            Case "but24Q1", "but24Q2", "but24Q3", "but24Q4", "but27Q1", "but27Q2", "but27Q3", "but27Q4", "but26Q1", "but26Q2", "but26Q3", "but26Q4", "but27EQ1", "but27EQ2", "but27EQ3", "but27EQ4", "Button2", "Button3", "Button5", "btnViewAssesseeCount", "Button6"
                            Case Else
                                cntrlControl.Controls.Item(strKey).BackColor = System.Drawing.Color.WhiteSmoke
                                ' The image comes from a button on the default instance of
                                ' frmAttaindenceRegForm, so that button's image is used by every
                                ' styled button.
                                cntrlControl.Controls.Item(strKey).BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                                cntrlControl.Controls.Item(strKey).BackgroundImageLayout = ImageLayout.Stretch
                                cntrlControl.Controls.Item(strKey).FlatStyle = Windows.Forms.FlatStyle.Flat
                                cntrlControl.Controls.Item(strKey).FlatAppearance.BorderColor = Color.BlueViolet
                                cntrlControl.Controls.Item(strKey).ForeColor = Color.BlueViolet
                                cntrlControl.Controls.Item(strKey).Font = New Font("Microsoft Sans Sarif", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
                        End Select
                    Case "frmDeductorOptions"
                        Select Case cntrlControl.Controls.Item(strKey).name
                            Case "btnMoveDown", "btnMoveUp", "btnDeleteCustomiseSection", "btnSetColor"
                            Case Else
                                cntrlControl.Controls.Item(strKey).BackColor = System.Drawing.Color.WhiteSmoke
                                cntrlControl.Controls.Item(strKey).BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                                cntrlControl.Controls.Item(strKey).BackgroundImageLayout = ImageLayout.Stretch
                                cntrlControl.Controls.Item(strKey).FlatStyle = Windows.Forms.FlatStyle.Flat
                                cntrlControl.Controls.Item(strKey).FlatAppearance.BorderColor = Color.BlueViolet
                                cntrlControl.Controls.Item(strKey).ForeColor = Color.BlueViolet
                                cntrlControl.Controls.Item(strKey).Font = New Font("Microsoft Sans Sarif", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
                        End Select
                    ' On any other form every button gets the style.
                    Case Else
                        cntrlControl.Controls.Item(strKey).BackColor = System.Drawing.Color.WhiteSmoke
                        cntrlControl.Controls.Item(strKey).BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                        cntrlControl.Controls.Item(strKey).BackgroundImageLayout = ImageLayout.Stretch
                        cntrlControl.Controls.Item(strKey).FlatStyle = Windows.Forms.FlatStyle.Flat
                        cntrlControl.Controls.Item(strKey).FlatAppearance.BorderColor = Color.BlueViolet
                        cntrlControl.Controls.Item(strKey).ForeColor = Color.BlueViolet
                        cntrlControl.Controls.Item(strKey).Font = New Font("Microsoft Sans Sarif", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
                End Select
            End If
            If TypeOf cntrlControl.Controls.Item(strKey) Is GroupBox Then
                cntrlControl.Controls.Item(strKey).BackColor = Color.Transparent
            End If
            If TypeOf cntrlControl.Controls.Item(strKey) Is Panel Then
                cntrlControl.Controls.Item(strKey).BackColor = Color.Transparent
            End If
            If TypeOf cntrlControl.Controls.Item(strKey) Is CheckBox Then
                cntrlControl.Controls.Item(strKey).BackColor = Color.Transparent
            End If

        Next strKey
PROC_EXIT:
        Exit Sub
PROC_ERR:
        ' The error text is logged under this routine's label before the sub exits.
        Call LogError(Err.Description, "TPFormMain - InitializeFormSetting", True)
        Resume PROC_EXIT
    End Sub
End Module
