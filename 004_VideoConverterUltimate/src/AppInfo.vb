Imports AppCore

''' <summary>
''' Holds product identity and registration settings as shared members, which the shared constructor
''' fills once before any shared member is first read or an instance is made.
''' </summary>
Public Class AppInfo
    ''' <summary>
    ''' Copyright message.
    ''' </summary>
    Public Shared Property CopyRight() As String

    ''' <summary>
    ''' The shared constructor does not set this, so it stays Nothing unless assigned elsewhere; the
    ''' same holds for ForumUrl and StoreUrl.
    ''' </summary>
    Public Shared Property FAQUrl() As String

    Public Shared Property ForumUrl() As String

    Public Shared Property HomeUrl() As String

    Public Shared Property ProductUrl() As String

    Public Shared Property StoreUrl() As String

    Public Shared Property SupportUrl() As String

    ' key name in register table
    Public Shared KeyName_License As String
    ''' <summary>
    ''' Both key names share one product prefix: one names the license value and the other names the
    ''' registered name.
    ''' </summary>
    Public Shared KeyName_Regname As String

    Public Shared LinkID As String
    Public Shared ProductID As String
    Public Shared ProductType As String 'product name in register table and Configuration.xml
    Public Shared RegistryName As String 'program name key in register table
    Public Shared VendorID As String

    ''' <summary>
    ''' The shared constructor sets FULL.
    ''' </summary>
    Public Shared VersionType As String 'FREWARE, SHAREWARE, TRIAL, FULL

    ''' <summary>
    ''' The shared constructor leaves both IsRegistered and IsTrial at False.
    ''' </summary>
    Public Shared IsRegistered As Boolean
    Public Shared IsTrial As Boolean

    ''' <summary>
    ''' Assigns every shared field and writable shared property except FAQUrl, ForumUrl, StoreUrl,
    ''' IsRegistered and IsTrial.
    ''' </summary>
    Shared Sub New()
        CopyRight = "Copyright © 2007-2018 Sample Vendor"

        HomeUrl = "http://www.sample-vendor.example/"
        ProductUrl = "http://www.sample-vendor.example/video-converter-ultimate.html"
        SupportUrl = "http://support.sample-vendor.example/"

        '----   for register
        VendorID = "SampleVendor"
        ProductType = "VideoConverterUltimate"
        ProductID = "1"

        KeyName_License = "video_converter_ultimate_License"
        KeyName_Regname = "video_converter_ultimate_Regname"

        LinkID = "2771"
        VersionType = "FULL"

        ' These fields are declared at the end of the class, but they can still be assigned here
        ' because declaration order does not constrain the shared constructor.
        CompanyName = "Sample Vendor"
        RegistryName = "Video Converter Ultimate"
        ProductName = "Video Converter Ultimate"
        Version = "4.0.2.0"
        CreateTime = "2018-08-10"

        IsRegnow = True

        IsFree = False

    End Sub

    ''' <summary>
    ''' Instance construction sets nothing, since all stored state is shared.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Returns Nothing on every call, as do ProductHelp, ProductNameOnServer, ReportType,
    ''' ShortVersion and MainWindowTitleText.
    ''' </summary>
    Public ReadOnly Property Name() As String
        Get
            Return Nothing
        End Get
    End Property

    Public Shared ReadOnly Property ProductHelp() As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ProductNameOnServer() As String
        Get
            Return Nothing
        End Get
    End Property


    Public ReadOnly Property ReportType() As String
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ShortVersion() As String
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The only read-only property with a non-Nothing result; it always returns True.
    ''' </summary>
    Public ReadOnly Property IsSaasCN() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Shared ReadOnly Property MainWindowTitleText() As String
        Get
            Return Nothing
        End Get
    End Property

    Public Shared CompanyName As String
    Public Shared ProductName As String
    Public Shared CreateTime As String
    Public Shared Version As String
    ''' <summary>
    ''' The shared constructor sets IsFree to False and IsRegnow to True.
    ''' </summary>
    Public Shared IsFree As Boolean
    Public Shared IsRegnow As Boolean

End Class
