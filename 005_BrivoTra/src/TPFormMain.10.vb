' Shared helpers for the transport forms: a fixed mapping from Indian state names to two-digit
' codes, a district-name lookup by code, and tooltip colouring. The lookup runs on the
' module-level command and connection fields, so the connection must be assigned and opened before
' it is called. It also writes the shared StrSql variable.
Imports System.Data.SqlClient
Imports System.Net.Mime.MediaTypeNames
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Drawing.Printing
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports BrivoTra.GlobalSettings
Imports Newtonsoft.Json
Imports RestSharp
Module TPFormMain

    ''' <summary>
    ''' Replaced with a new command on every district lookup, and set to Nothing when a lookup
    ''' fails.
    ''' </summary>
    Public sqlCmdTPForms As SqlCommand
    ''' <summary>
    ''' Used as-is by CodeToDistrictName, which neither opens nor closes it.
    ''' </summary>
    Public cnTpForms As SqlConnection

    ''' <summary>
    ''' Matching ignores case because the name is upper-cased first, so "kerala" becomes "KERALA"
    ''' and returns "16". Any unlisted name or spelling returns "99". The return type is undeclared,
    ''' so callers receive an Object holding the string.
    ''' </summary>
    Public Function StateNameToCode(ByVal strState As String)

        Select Case UCase(strState)

            Case "ANDAMAN AND NICOBAR ISLANDS"
                StateNameToCode = "01"
            Case "ANDHRA PRADESH"
                StateNameToCode = "02"
            Case "ARUNACHAL PRADESH"
                StateNameToCode = "03"
            Case "ASSAM"
                StateNameToCode = "04"
            Case "BIHAR"
                StateNameToCode = "05"
            Case "CHANDIGARH"
                StateNameToCode = "06"
            Case "DADRA AND NAGAR HAVELI"
                StateNameToCode = "07"
            Case "DAMAN AND DIU"
                StateNameToCode = "08"
            Case "DELHI"
                StateNameToCode = "09"
            Case "GOA"
                StateNameToCode = "10"
            Case "GUJARAT"
                StateNameToCode = "11"
            Case "HARYANA"
                StateNameToCode = "12"
            Case "HIMACHAL PRADESH"
                StateNameToCode = "13"
            Case "JAMMU AND KASHMIR"
                StateNameToCode = "14"
            Case "KARNATAKA"
                StateNameToCode = "15"
            Case "KERALA"
                StateNameToCode = "16"
            Case "LAKHSWADEEP"
                StateNameToCode = "17"
            Case "MADHYA PRADESH"
                StateNameToCode = "18"
            Case "MAHARASHTRA"
                StateNameToCode = "19"
            Case "MANIPUR"
                StateNameToCode = "20"
            Case "MEGHALAYA"
                StateNameToCode = "21"
            Case "MIZORAM"
                StateNameToCode = "22"
            Case "NAGALAND"
                StateNameToCode = "23"
            Case "ORISSA"
                StateNameToCode = "24"
            Case "PONDICHERRY"
                StateNameToCode = "25"
            Case "PUNJAB"
                StateNameToCode = "26"
            Case "RAJASTHAN"
                StateNameToCode = "27"
            Case "SIKKIM"
                StateNameToCode = "28"
            Case "TAMILNADU"
                StateNameToCode = "29"
            Case "TRIPURA"
                StateNameToCode = "30"
            Case "UTTAR PRADESH"
                StateNameToCode = "31"
            Case "WEST BENGAL"
                StateNameToCode = "32"
            ' Three spellings are accepted and all map to the same code.
            Case "CHHATISHGARH", "CHHATTISHGARH", "CHHATTISGARH"
                StateNameToCode = "33"
            Case "UTTARANCHAL"
                StateNameToCode = "34"
            Case "JHARKHAND"
                StateNameToCode = "35"
            Case "TELANGANA"
                StateNameToCode = "36"
            Case Else
                StateNameToCode = "99"
        End Select

    End Function


    ''' <summary>
    ''' If the stored name is DBNull, an empty string is returned. If the query fails, the function
    ''' returns Nothing after clearing the shared fields.
    ''' </summary>
    Public Function CodeToDistrictName(ByVal strDistrict As String) As String
        Try
            StrSql = "Select DistrictName From DistrictCodes " &
                "Where DistrictCode=@DistrictCode"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' A null code is sent as an empty string, so the parameter always carries a value.
            sqlCmdTPForms.Parameters.AddWithValue("@DistrictCode", If(strDistrict, ""))
            ' A timeout of zero lets the query wait without limit.
            sqlCmdTPForms.CommandTimeout = 0
            ' IIf evaluates both branches, so the query is executed twice: once for the DBNull
            ' test and once for the value. If no row matches, ExecuteScalar gives Nothing, which
            ' is not DBNull, so Nothing is returned.
            CodeToDistrictName = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar) = True, "",
                                      sqlCmdTPForms.ExecuteScalar)


        Catch ex As Exception
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Only the colours are changed; the other tooltip settings stay as they were.
    ''' </summary>
    Public Sub SetToolTipSettings(MyToolTipControl As ToolTip)
        MyToolTipControl.BackColor = Color.AliceBlue
        MyToolTipControl.ForeColor = Color.Black
    End Sub

    Public Sub SetCustomizeFormDesign(ByRef clControlCollection As System.Windows.Forms.Control.ControlCollection, ByRef frmCurrentForm As Form)


    End Sub

End Module
