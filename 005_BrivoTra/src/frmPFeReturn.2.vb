' Converts a three-letter month abbreviation into its calendar month number for the frmPFeReturn
' form, and returns zero for anything it does not recognise.
Imports RestSharp
Imports RestSharp.Authenticators
Imports Newtonsoft.Json
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Misc
Imports System.Math
Imports System.Data.SqlClient
Imports System.Web.Script.Serialization
Imports Microsoft.Office.Interop
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.UI
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports PrideTor
Imports TeamNet.Data.FileExport

Partial Public Class frmPFeReturn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The result is the calendar number, not the position in the April-to-March order the cases
    ''' follow, so "APR" gives 4 and "JAN" gives 1.
    ''' </summary>
    Private Function FindMonth(strMonth As String) As Integer
        Select Case strMonth
            Case Is = "APR"
                FindMonth = 4
            Case Is = "MAY"
                FindMonth = 5
            Case Is = "JUN"
                FindMonth = 6
            Case Is = "JUL"
                FindMonth = 7
            Case Is = "AUG"
                FindMonth = 8
            Case Is = "SEP"
                FindMonth = 9
            Case Is = "OCT"
                FindMonth = 10
            Case Is = "NOV"
                FindMonth = 11
            Case Is = "DEC"
                FindMonth = 12
            Case Is = "JAN"
                FindMonth = 1
            Case Is = "FEB"
                FindMonth = 2
            Case Is = "MAR"
                FindMonth = 3
            ' Any other text falls through to 0, including an empty string, Nothing or a full name
            ' such as "APRIL", so callers must treat 0 as no match.
            Case Else
                FindMonth = 0
        End Select
    End Function


End Class
