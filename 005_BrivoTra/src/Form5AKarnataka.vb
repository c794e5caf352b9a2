Option Strict Off
Option Explicit On

Imports System
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Report class for Form5AKarnataka.rpt. The code reaches its text objects, sections and parameters by name
''' through ReportDefinition and DataDefinition.
''' </summary>
Public Class Form5AKarnataka
    Inherits ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "Form5AKarnataka.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
End Class
