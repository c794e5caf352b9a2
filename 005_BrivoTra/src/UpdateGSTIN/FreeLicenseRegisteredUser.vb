' Holds one user's registration details as eighteen string properties so XmlSerializer can turn
' them into XML and back. Each property only reads and writes its own private backing field, with
' no validation, trimming or default values. Whatever a caller sets, including Nothing or an empty
' string, is exactly what the serializer sees.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace UpdateGSTIN
''' <summary>
''' XmlType puts the type in the given XML namespace, and the serializer both writes and matches
''' that namespace, so editing it changes which documents this class reads and writes. Serializable
''' lets runtime serialization copy the private fields, and DebuggerStepThrough makes the debugger
''' step over these accessors.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0"),
 DebuggerStepThrough(),
 DesignerCategory("code"),
 XmlType([Namespace]:="http://www.licensing.example/")>
Public Class FreeLicenseRegisteredUser
    Inherits Object

    ''' <summary>
    ''' Every backing field starts as Nothing, and a property never set stays Nothing. XmlSerializer
    ''' leaves a Nothing string out of its output rather than writing an empty element, while an
    ''' empty string is written as an empty element.
    ''' </summary>
    Private emailIDField As String

    Private mobileNoField As String

    Private companyNameField As String

    Private prefixCPField As String

    Private contactPersonField As String

    Private address1Field As String

    Private address2Field As String

    Private address3Field As String

    Private pinField As String

    Private cityField As String

    Private stateField As String

    Private sTDCodeField As String

    Private phoneNoField As String

    Private professionField As String

    Private remarkField As String

    Private gSTINField As String

    Private websiteField As String

    Private orgTypeField As String

    ''' <summary>
    ''' Like every property below, Get and Set just pass the backing field through, and the XML
    ''' element name is the property name exactly as spelled. Renaming a property therefore renames
    ''' its element.
    ''' </summary>
    Public Property EmailID() As String
        Get
            Return Me.emailIDField
        End Get
        Set
            Me.emailIDField = value
        End Set
    End Property

    Public Property MobileNo() As String
        Get
            Return Me.mobileNoField
        End Get
        Set
            Me.mobileNoField = value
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

    Public Property PrefixCP() As String
        Get
            Return Me.prefixCPField
        End Get
        Set
            Me.prefixCPField = value
        End Set
    End Property

    Public Property ContactPerson() As String
        Get
            Return Me.contactPersonField
        End Get
        Set
            Me.contactPersonField = value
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

    ''' <summary>
    ''' Pin, STDCode, PhoneNo and MobileNo are strings rather than numbers, so leading zeros, spaces
    ''' and separators survive a round trip unchanged.
    ''' </summary>
    Public Property Pin() As String
        Get
            Return Me.pinField
        End Get
        Set
            Me.pinField = value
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

    Public Property State() As String
        Get
            Return Me.stateField
        End Get
        Set
            Me.stateField = value
        End Set
    End Property

    Public Property STDCode() As String
        Get
            Return Me.sTDCodeField
        End Get
        Set
            Me.sTDCodeField = value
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

    Public Property Profession() As String
        Get
            Return Me.professionField
        End Get
        Set
            Me.professionField = value
        End Set
    End Property

    Public Property Remark() As String
        Get
            Return Me.remarkField
        End Get
        Set
            Me.remarkField = value
        End Set
    End Property

    ''' <summary>
    ''' GSTIN is held as free text like the rest; nothing here checks its length or characters
    ''' before it is serialized.
    ''' </summary>
    Public Property GSTIN() As String
        Get
            Return Me.gSTINField
        End Get
        Set
            Me.gSTINField = value
        End Set
    End Property

    Public Property Website() As String
        Get
            Return Me.websiteField
        End Get
        Set
            Me.websiteField = value
        End Set
    End Property

    Public Property OrgType() As String
        Get
            Return Me.orgTypeField
        End Get
        Set
            Me.orgTypeField = value
        End Set
    End Property
End Class

End Namespace
