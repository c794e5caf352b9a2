Partial Public Class frmPrepareChallan
    Inherits System.Windows.Forms.Form

    ' Deductor categories of the return file, in the order the return lists them: the code and
    ' the words its description is recognised by.
    Private ReadOnly arrDeductorTypeCodes() As String = {"A", "S", "D", "E", "G", "H", "L", "N", "K", "M", "P", "T", "J", "B", "Q", "F"}
    Private ReadOnly arrDeductorTypeNames() As String = {"CENTRAL GOVERNMENT", "STATE GOVERNMENT", "STATUTORY BODY (CENTRAL", "STATUTORY BODY (STATE", _
        "AUTONOMOUS BODY (CENTRAL", "AUTONOMOUS BODY (STATE", "LOCAL AUTHORITY (CENTRAL", "LOCAL AUTHORITY (STATE", "COMPANY", _
        "BRANCH / DIVISION OF COMPANY", "INDIVIDUAL/HUF", "ASSOCIATION OF PERSON (TRUST", "ARTIFICIAL JURIDICAL PERSON", "BODY OF INDIVIDUALS", _
        "ASSOCIATION OF PERSON", "FIRM"}

    ''' <summary>
    ''' The one-letter deductor category the return file wants for the category saved with the
    ''' person responsible: the letter itself, its description (as "Statutory body (Central Govt.)")
    ''' or its position in the list above. Anything else gives "".
    ''' </summary>
    Private Function EncodeDeductorType(ByVal strDeductorType As String) As String
        Dim strType As String = UCase(Trim(strDeductorType & ""))
        If strType = "" Then Return ""
        If Array.IndexOf(arrDeductorTypeCodes, strType) >= 0 Then Return strType
        If IsNumeric(strType) Then
            Dim intIndex As Integer = CInt(Val(strType))
            If intIndex >= 0 And intIndex < arrDeductorTypeCodes.Length Then Return arrDeductorTypeCodes(intIndex)
            Return ""
        End If
        ' "Branch / Division of Company" and "Association of Person (Trust)" are tested before the
        ' shorter names they contain.
        For Each intIndex As Integer In New Integer() {9, 11, 0, 1, 2, 3, 4, 5, 6, 7, 8, 10, 12, 13, 14, 15}
            If strType.StartsWith(arrDeductorTypeNames(intIndex)) Then Return arrDeductorTypeCodes(intIndex)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The two-digit ministry code of the return file for the ministry saved with the person
    ''' responsible, which is its position in the ministry list (0 is code 01). The list has 57
    ''' ministries; the entry after them is "Others", code 99. Nothing chosen (-1) gives "00".
    ''' </summary>
    Private Function EncodeMinistryName(ByVal intMinistry As Integer) As String
        If intMinistry < 0 Then Return "00"
        If intMinistry >= 57 Then Return "99"
        Return Format(intMinistry + 1, "00")
    End Function

    ''' <summary>
    ''' Warns when the challan input file chosen for the return is not the organisation's: the file
    ''' the bank site gives is named after, and holds, the deductor's TAN. Nothing is checked when no
    ''' file was chosen or the organisation has no TAN.
    ''' </summary>
    Private Sub CheckTANName(ByVal strFilePath As String, ByVal blnShowMessage As Boolean)
        Dim strTAN As String = UCase(Trim(frmOrganisationIndex.txtTAN.Text))
        If Trim(strFilePath & "") = "" Or strTAN = "" Then Exit Sub
        If InStr(UCase(IO.Path.GetFileName(strFilePath)), strTAN) > 0 Then Exit Sub
        Try
            If IO.File.Exists(strFilePath) AndAlso InStr(UCase(IO.File.ReadAllText(strFilePath)), strTAN) > 0 Then Exit Sub
        Catch ex As Exception
            LogError(ex.Message, "CheckTANName", True)
            Exit Sub
        End Try
        If blnShowMessage Then
            MsgBox("The challan input file " & IO.Path.GetFileName(strFilePath) & " does not belong to TAN " & strTAN & ".", MsgBoxStyle.Information)
        End If
    End Sub

End Class
