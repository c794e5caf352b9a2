Imports System.ComponentModel
Imports System.Xml.Serialization


Namespace UpdateGSTIN
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code"),
 XmlType([Namespace]:="http://www.licensing.example/")>
Public Class ProfileInfo
    Inherits Object

    Private emailField As String

    Private companyNameField As String

    Private prefixCP1Field As String

    Private contactPerson1Field As String

    Private prefixCP2Field As String

    Private contactPerson2Field As String

    Private mobileNo1Field As String

    Private mobileNo2Field As String

    Private sTDNoField As String

    Private phoneNoField As String

    Private address1Field As String

    Private address2Field As String

    Private address3Field As String

    Private cityField As String

    Private gSTINField As String

    Private pinField As String

    Private professionField As String

    Private interestedGSTDesktopField As Boolean

    Private interestedGSTWebField As Boolean

    Private interestedCloudDBField As Boolean

    Private installedGSTDesktopApplField As Boolean

    Private noOfTaxPayerField As Integer

    Public Property Email() As String
        Get
            Return Me.emailField
        End Get
        Set
            Me.emailField = value
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            Return Me.companyNameField
        End Get
        Set
            Me.companyNameField = value
        End Set
    End Property

    Public Property PrefixCP1() As String
        Get
            Return Me.prefixCP1Field
        End Get
        Set
            Me.prefixCP1Field = value
        End Set
    End Property

    Public Property ContactPerson1() As String
        Get
            Return Me.contactPerson1Field
        End Get
        Set
            Me.contactPerson1Field = value
        End Set
    End Property

    Public Property PrefixCP2() As String
        Get
            Return Me.prefixCP2Field
        End Get
        Set
            Me.prefixCP2Field = value
        End Set
    End Property

    Public Property ContactPerson2() As String
        Get
            Return Me.contactPerson2Field
        End Get
        Set
            Me.contactPerson2Field = value
        End Set
    End Property

    Public Property MobileNo1() As String
        Get
            Return Me.mobileNo1Field
        End Get
        Set
            Me.mobileNo1Field = value
        End Set
    End Property

    Public Property MobileNo2() As String
        Get
            Return Me.mobileNo2Field
        End Get
        Set
            Me.mobileNo2Field = value
        End Set
    End Property

    Public Property STDNo() As String
        Get
            Return Me.sTDNoField
        End Get
        Set
            Me.sTDNoField = value
        End Set
    End Property

    Public Property PhoneNo() As String
        Get
            Return Me.phoneNoField
        End Get
        Set
            Me.phoneNoField = value
        End Set
    End Property

    Public Property Address1() As String
        Get
            Return Me.address1Field
        End Get
        Set
            Me.address1Field = value
        End Set
    End Property

    Public Property Address2() As String
        Get
            Return Me.address2Field
        End Get
        Set
            Me.address2Field = value
        End Set
    End Property

    Public Property Address3() As String
        Get
            Return Me.address3Field
        End Get
        Set
            Me.address3Field = value
        End Set
    End Property

    Public Property City() As String
        Get
            Return Me.cityField
        End Get
        Set
            Me.cityField = value
        End Set
    End Property

    Public Property GSTIN() As String
        Get
            Return Me.gSTINField
        End Get
        Set
            Me.gSTINField = value
        End Set
    End Property

    Public Property Pin() As String
        Get
            Return Me.pinField
        End Get
        Set
            Me.pinField = value
        End Set
    End Property

    Public Property Profession() As String
        Get
            Return Me.professionField
        End Get
        Set
            Me.professionField = value
        End Set
    End Property

    Public Property InterestedGSTDesktop() As Boolean
        Get
            Return Me.interestedGSTDesktopField
        End Get
        Set
            Me.interestedGSTDesktopField = value
        End Set
    End Property

    Public Property InterestedGSTWeb() As Boolean
        Get
            Return Me.interestedGSTWebField
        End Get
        Set
            Me.interestedGSTWebField = value
        End Set
    End Property

    Public Property InterestedCloudDB() As Boolean
        Get
            Return Me.interestedCloudDBField
        End Get
        Set
            Me.interestedCloudDBField = value
        End Set
    End Property

    Public Property InstalledGSTDesktopAppl() As Boolean
        Get
            Return Me.installedGSTDesktopApplField
        End Get
        Set
            Me.installedGSTDesktopApplField = value
        End Set
    End Property

    Public Property NoOfTaxPayer() As Integer
        Get
            Return Me.noOfTaxPayerField
        End Get
        Set
            Me.noOfTaxPayerField = value
        End Set
    End Property
End Class

End Namespace
