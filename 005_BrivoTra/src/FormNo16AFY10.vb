Option Strict Off
Option Explicit On

Imports System
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
''' <summary>
''' Typed wrapper over the embedded FormNo16AFY10.rpt. Sections and parameters are read by position,
''' so the indexes below must follow the order inside the .rpt. Reordering there silently returns
''' the wrong item.
''' </summary>
Public Class FormNo16AFY10
    Inherits ReportClass

    ''' <summary>
    ''' Exposes the sections and parameter fields of the report named by ResourceName as read-only
    ''' properties. Each property reads the base ReportClass's ReportDefinition.Sections or
    ''' DataDefinition.ParameterFields at a fixed index. Eleven section properties cover indexes 0
    ''' to 10 and sixteen parameter properties cover indexes 0 to 15, with no gaps or repeats. The
    ''' class holds no fields, so every getter looks its item up again on each call. The parameters
    ''' are four top-level values followed by three four-field groups, and each group repeats the
    ''' certificate, assessee, year and quarter names.
    ''' </summary>
    Public Sub New()
        ' As in FormNo16, no report or parameter value is passed in; the report is found through
        ' ResourceName alone.
        MyBase.New
    End Sub

	''' <summary>
	''' Binds this class to the report file. The setter ignores assignments, so the resource name
	''' cannot be changed from outside.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			' This names a separate report file from FormNo16.rpt, so the two classes load
			' different layouts even though both inherit ReportClass the same way.
			Return "FormNo16AFY10.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section1 and Section2 at indexes 0 and 1 precede GroupHeaderSection1 at 2, the only
            ' group header property in this class.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' This single group header corresponds to the single footer property,
            ' GroupFooterSection1 at index 8, and sections 3 to 7 lie between them.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection1 at index 3 and DetailSection2 at index 6 bracket the two annexure
            ' sections at indexes 4 and 5.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property secAnnexureI() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' secAnnexureI and secAnnexureII share names with the AnnexureI and AnnexureII
            ' parameter groups. However, sections and parameters are separate collections, so
            ' their indexes are unrelated.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property secAnnexureII() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection2 at index 6 is followed by secNotes at 7, the last section before the
            ' group footer.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property secNotes() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' GroupFooterSection1 at index 8 is followed only by Section4 and Section5 at 9 and
            ' 10.
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The highest section index is 10, so the report must define at least 11 sections.
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AssesseeNo() As IParameterField
        Get
            ' Indexes 0 to 3 are the top-level AssesseeNo, AY, Quarter and CertID. Indexes 4 to 15
            ' hold three groups of four: AnnexureI from base 4, AnnexureII from base 8 and
            ' PaymentSummary from base 12. Each group is ordered CertificateID, AssesseeNo, AY,
            ' Quarter. The index is the base plus the position, so PaymentSummary Quarter is 12 +
            ' 3 = 15.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AY() As IParameterField
        Get
            ' The top-level AY at index 1 is a different field from the grouped AY parameters at
            ' 6, 10 and 14.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_Quarter() As IParameterField
        Get
            ' The top-level Quarter is at index 2. The grouped Quarter parameters are at 7, 11 and
            ' 15, each being its group's base plus 3.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_CertID() As IParameterField
        Get
            ' The grouped certificate parameters are named CertificateID rather than CertID, and
            ' they sit at 4, 8 and 12.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AnnexureI_Pm_commandCertificateID() As IParameterField
        Get
            ' Within each group the certificate ID comes first. At the top level CertID comes
            ' last, at index 3, so the two layouts are not interchangeable.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AnnexureI_Pm_commandAssesseeNo() As IParameterField
        Get
            ' AnnexureI AssesseeNo is at base 4 plus position 1, which gives 5.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AnnexureI_Pm_commandAY() As IParameterField
        Get
            ' AnnexureI AY is at base 4 plus position 2, which gives 6.
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AnnexureI_Pm_commandQuarter() As IParameterField
        Get
            ' AnnexureI Quarter is at base 4 plus position 3, which gives 7. This is the last
            ' field of the first group.
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AnnexureII_Pm_commandCertificateID() As IParameterField
        Get
            ' The AnnexureII group begins at base 8, four after AnnexureI's base of 4, with its
            ' CertificateID first.
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AnnexureII_Pm_commandAssesseeNo() As IParameterField
        Get
            ' AnnexureII AssesseeNo is at 8 plus 1, which gives 9.
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AnnexureII_Pm_commandAY() As IParameterField
        Get
            ' AnnexureII AY is at 8 plus 2, which gives 10.
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AnnexureII_Pm_commandQuarter() As IParameterField
        Get
            ' AnnexureII Quarter is at 8 plus 3, which gives 11, closing the second group.
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_PaymentSummary_Pm_commandCertificateID() As IParameterField
        Get
            ' The PaymentSummary group begins at base 12, again with CertificateID first.
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_PaymentSummary_Pm_commandAssesseeNo() As IParameterField
        Get
            ' PaymentSummary AssesseeNo is at 12 plus 1, which gives 13.
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_PaymentSummary_Pm_commandAY() As IParameterField
        Get
            ' PaymentSummary AY is at 12 plus 2, which gives 14.
            Return Me.DataDefinition.ParameterFields(14)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_PaymentSummary_Pm_commandQuarter() As IParameterField
        Get
            ' The highest parameter index is 15, so the report must define at least 16 parameter
            ' fields.
            Return Me.DataDefinition.ParameterFields(15)
        End Get
    End Property
End Class
