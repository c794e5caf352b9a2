Option Strict Off
Option Explicit On

Imports System
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Report class for FormR.rpt. The code reaches its text objects by name through ReportDefinition.
''' </summary>
Public Class FormR
    Inherits ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "FormR.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
End Class
