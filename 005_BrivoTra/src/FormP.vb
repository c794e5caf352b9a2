Option Strict Off
Option Explicit On

Imports System
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Report class for FormP.rpt. The code reaches its text objects by name through ReportDefinition.
''' </summary>
Public Class FormP
    Inherits ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "FormP.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
End Class
