Option Strict Off
Option Explicit On

Imports System
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
''' <summary>
''' Typed wrapper over the embedded FormNo16.rpt. Every section and parameter property below reads
''' by position, not by name. The indexes must follow the order inside the .rpt, so adding, removing
''' or reordering sections or parameters there shifts them and these properties return the wrong
''' item.
''' </summary>
Public Class FormNo16
    Inherits ReportClass

    ''' <summary>
    ''' Exposes the sections and parameter fields of the report named by ResourceName as read-only
    ''' properties. Each property reaches into the base ReportClass's ReportDefinition.Sections or
    ''' DataDefinition.ParameterFields at a fixed index. The class keeps no fields of its own, so
    ''' every getter looks its item up again on each access and reflects whatever report the base
    ''' class has loaded. Twenty-five section properties cover indexes 0 to 24, and seven parameter
    ''' properties cover indexes 0 to 6, each index used once. The section list runs two leading
    ''' sections, fifteen group headers, a named section, footers and TDS sections mixed together,
    ''' and two closing sections.
    ''' </summary>
    Public Sub New()
        ' No report file, path or parameter value is passed in here; the report is identified only
        ' through ResourceName.
        MyBase.New
    End Sub

	''' <summary>
	''' Binds this class to the report file. The setter ignores assignments, so the resource name
	''' cannot be changed from outside.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			' The returned name includes the .rpt extension. It must match the embedded report's
			' resource name, because ReportClass uses this value to locate the report it loads.
			Return "FormNo16.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property

    ''' <summary>
    ''' Browsable(False) and Hidden keep these properties out of the property grid and out of
    ''' designer-written code.
    ''' </summary>
    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Nothing is cached: each access asks the base class's ReportDefinition for the
            ' section again, so repeated calls return whatever the collection currently holds at
            ' index 0.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section2 at index 1 is the last section before the group headers begin at index 2.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group headers start at index 2, so a header's position among the headers is its
            ' index minus 1. GroupHeaderSection1 is first.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The numbers in the group header names do not give their position. For example,
            ' GroupHeaderSection8 sits at index 3, ahead of GroupHeaderSection4 at index 4, and
            ' GroupHeaderSection3 is at index 13.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' GroupHeaderSection4 and GroupHeaderSection5 sit next to each other at indexes 4 and
            ' 5, after GroupHeaderSection8 at 3.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection12() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' GroupHeaderSection12 and GroupHeaderSection13 come at indexes 6 and 7, between
            ' header 5 and header 6.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection13() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' GroupHeaderSection6 and GroupHeaderSection7 follow at indexes 8 and 9, after headers
            ' 12 and 13.
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' GroupHeaderSection11 at index 10 comes before GroupHeaderSection9 and
            ' GroupHeaderSection10 at 11 and 12.
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(11)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(12)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' GroupHeaderSection3 at index 13 is the last numbered header before the descriptively
            ' named header at 14.
            Return Me.ReportDefinition.Sections(13)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderForRemainingSalaryDetails() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' GroupHeaderForRemainingSalaryDetails is the one group header property with a
            ' descriptive name. It sits between numbered headers 3 and 14.
            Return Me.ReportDefinition.Sections(14)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection14() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Here the number matches the position among headers: index 15 minus 1 gives 14.
            Return Me.ReportDefinition.Sections(15)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' GroupHeaderSection2 at index 16 is the last property named as a group header.
            Return Me.ReportDefinition.Sections(16)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Investment80CCEDetails() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Investment80CCEDetails at index 17 lies between the last group header at 16 and
            ' GroupFooterSection2 at 18.
            Return Me.ReportDefinition.Sections(17)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Footers are out of numeric order too. GroupFooterSection2 at 18 comes before
            ' GroupFooterSection1 at 19, and GroupFooterSection3 comes later at 22, after the two
            ' TDS sections.
            Return Me.ReportDefinition.Sections(18)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(19)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property SectionTDSBIN() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections run BIN then CIN, at indexes 20 and 21. The matching parameters below run
            ' the other way, with CIN at 4 and BIN at 5, so pair them by name and not by position.
            Return Me.ReportDefinition.Sections(20)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property SectionTDSCIN() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' SectionTDSCIN at index 21 comes directly before GroupFooterSection3 at 22.
            Return Me.ReportDefinition.Sections(21)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(22)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section4 and Section5 close the list at indexes 23 and 24, after every group footer.
            Return Me.ReportDefinition.Sections(23)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The highest section index is 24, so the report must define at least 25 sections for
            ' every property here to resolve.
            Return Me.ReportDefinition.Sections(24)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AllowanceExemptundsec10_Pm_ReportSalaryDetailsForm16newEmployeeID() As IParameterField
        Get
            ' There are seven parameter fields, at indexes 0 to 6. All of them share the same
            ' _Pm_ReportSalaryDetailsForm16newEmployeeID suffix and differ only in the leading
            ' part.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_AnyOtherIncome_Pm_ReportSalaryDetailsForm16newEmployeeID() As IParameterField
        Get
            ' Parameters 0 to 3 are AllowanceExemptundsec10, AnyOtherIncome, ChapterIVAdeduction
            ' and InvetmentDetail, in that order.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_ChapterIVAdeduction_Pm_ReportSalaryDetailsForm16newEmployeeID() As IParameterField
        Get
            ' Like the sections, each parameter is fetched from DataDefinition on every access
            ' rather than held in a field.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_InvetmentDetail_Pm_ReportSalaryDetailsForm16newEmployeeID() As IParameterField
        Get
            ' Renaming this property would not change which field it returns; only the index
            ' decides that.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SubTdsCIN_Pm_ReportSalaryDetailsForm16newEmployeeID() As IParameterField
        Get
            ' Parameters 4 to 6 are the Tds-named fields: SubTdsCIN, SudTdsBIN and SummaryOfTDS.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SudTdsBIN_Pm_ReportSalaryDetailsForm16newEmployeeID() As IParameterField
        Get
            ' The return type is the IParameterField interface, so callers going through this
            ' property work only with that interface's members.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Browsable(False),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_SummaryOfTDS_Pm_ReportSalaryDetailsForm16newEmployeeID() As IParameterField
        Get
            ' The highest parameter index is 6, so the report must define at least seven parameter
            ' fields.
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property 
End Class
