Option Strict Off
Option Explicit On

Imports System
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Report class for ESICEmployerRegistration.rpt. The code reaches its text objects, sections and parameters by name
''' through ReportDefinition and DataDefinition.
''' </summary>
Public Class ESICEmployerRegistration
    Inherits ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "ESICEmployerRegistration.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
End Class
