''' <summary>
''' Three data-holder classes, in which each property reads and writes its own private backing field
''' with no checks, so whatever a caller or serializer assigns is kept as it is. DownloadProductLink
''' describes a downloadable product entry, and its UpdateDetails member is itself a plain string.
''' UpdateDetsils carries version, change, notification and licence-block text. APIResp pairs a
''' status code string with a data string. Only UpdateDetails carries a Json.NET serialization
''' attribute, so every other member follows the serializer's defaults.
''' </summary>
Public Class DownloadProductLink
    ''' <summary>
    ''' Fields start at their type defaults, 0 for _Id and Nothing for each string, and stay that
    ''' way until the matching setter runs.
    ''' </summary>
    Private _Id As Integer
    Private _ProductName As String
    Private _ProductLink As String
    Private _Type As String
    Private _Version As String
    Private _NotifyEMail As String
    Private _UpdateDetails As String

    Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal Value As Integer)
            _Id = Value
        End Set
    End Property
    Property ProductName() As String
        Get
            Return _ProductName
        End Get
        Set(ByVal Value As String)
            _ProductName = Value
        End Set
    End Property

    Property ProductLink() As String
        Get
            Return _ProductLink
        End Get
        Set(ByVal Value As String)
            _ProductLink = Value
        End Set
    End Property
    Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal Value As String)
            _Type = Value
        End Set
    End Property
    Property Version() As String
        Get
            Return _Version
        End Get
        Set(ByVal Value As String)
            _Version = Value
        End Set
    End Property
    Property NotifyEMail() As String
        Get
            Return _NotifyEMail
        End Get
        Set(ByVal Value As String)
            _NotifyEMail = Value
        End Set
    End Property
    ''' <summary>
    ''' When Json.NET serializes this object, a Nothing value makes it leave out the UpdateDetails
    ''' key entirely, while an empty string is still written. When reading JSON, an explicit null is
    ''' skipped and the property keeps its current value.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty(NullValueHandling:=Newtonsoft.Json.NullValueHandling.Ignore)> _
    Property UpdateDetails() As String
        Get
            Return _UpdateDetails
        End Get
        Set(ByVal Value As String)
            _UpdateDetails = Value
        End Set
    End Property
End Class

Public Class UpdateDetsils
    Private _CurrentSoftwareVersion As String
    Private _ChangesInVersion As String
    Private _NotificationLink As String
    Private _NotificationMsg As String
    Private _BlockLicense As String
    Property CurrentSoftwareVersion() As String
        Get
            Return _CurrentSoftwareVersion
        End Get
        Set(ByVal Value As String)
            _CurrentSoftwareVersion = Value
        End Set
    End Property
    Property ChangesInVersion() As String
        Get
            Return _ChangesInVersion
        End Get
        Set(ByVal Value As String)
            _ChangesInVersion = Value
        End Set
    End Property

    Property NotificationLink() As String
        Get
            Return _NotificationLink
        End Get
        Set(ByVal Value As String)
            _NotificationLink = Value
        End Set
    End Property
    Property NotificationMsg() As String
        Get
            Return _NotificationMsg
        End Get
        Set(ByVal Value As String)
            _NotificationMsg = Value
        End Set
    End Property
    ''' <summary>
    ''' BlockLicense is text, not Boolean, so any yes/no meaning is decided by whatever compares the
    ''' string.
    ''' </summary>
    Property BlockLicense() As String
        Get
            Return _BlockLicense
        End Get
        Set(ByVal Value As String)
            _BlockLicense = Value
        End Set
    End Property
End Class

Public Class APIResp
    Private _Status_cd As String
    Private _Data As String
    Property Status_cd() As String
        Get
            Return _Status_cd
        End Get
        Set(ByVal Value As String)
            _Status_cd = Value
        End Set
    End Property
    Property Data() As String
        Get
            Return _Data
        End Get
        Set(ByVal Value As String)
            _Data = Value
        End Set
    End Property
End Class
