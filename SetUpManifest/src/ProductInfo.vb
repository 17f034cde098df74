' Gathers everything a setup run needs into one serializable object: product and company details,
' UI images and texts, installer options, the files to install, the registry keys to write, and a
' license check. Files and registry keys sit in arrays that grow by one per Add call and are read
' back by index through the Length and Get methods. The license check derives a number from
' UserName and compares it with the stored LicenseKey, so both must be set before CheckLicense is
' called.
Option Strict On

Imports System.Xml.Serialization
Public Class ProductInfo

    '
    ' Product Information properties
    '

    ' Company information
    Private _company As String
    ''' <summary>
    ''' ID shares _company with Company, so the company name is emitted both as the "id" attribute
    ''' and as the Company element.
    ''' </summary>
    <XmlAttribute("id")> _
    Public Property ID() As String
        Get
            Return _company
        End Get
        Set(ByVal Value As String)
            _company = Value
        End Set
    End Property

    Public Property Company() As String
        Get
            Return _company
        End Get
        Set(ByVal Value As String)
            _company = Value
        End Set
    End Property

    Private _product As String
    Public Property Product() As String
        Get
            Return _product
        End Get
        Set(ByVal Value As String)
            _product = Value
        End Set
    End Property

    Private _version As String
    Public Property Version() As String
        Get
            Return _version
        End Get
        Set(ByVal Value As String)
            _version = Value
        End Set
    End Property

    Private _edition As String
    Public Property Edition() As String
        Get
            Return _edition
        End Get
        Set(ByVal Value As String)
            _edition = Value
        End Set
    End Property

    Private _background As String
    Public Property BackGroundImage() As String
        Get
            Return _background
        End Get
        Set(ByVal Value As String)
            _background = Value
        End Set
    End Property

    Private _logoImage As String
    Public Property LogoImage() As String
        Get
            Return _logoImage
        End Get
        Set(ByVal Value As String)
            _logoImage = Value
        End Set
    End Property

    Private _setupImage As String
    Public Property SetupImage() As String
        Get
            Return _setupImage
        End Get
        Set(ByVal Value As String)
            _setupImage = Value
        End Set
    End Property

    Private _licenseAgreement As String
    Public Property LicenseAgreement() As String
        Get
            Return _licenseAgreement
        End Get
        Set(ByVal Value As String)
            _licenseAgreement = Value
        End Set
    End Property

    Private _setupMessage As String
    Public Property SetupMessage() As String
        Get
            Return _setupMessage
        End Get
        Set(ByVal Value As String)
            _setupMessage = Value
        End Set
    End Property

    ''' <summary>
    ''' New InstallFile(0) {} has length 1 and holds one Nothing element. The first AddInstallFile
    ''' call therefore stores its file at index 1, and InstallFilesLength counts slot 0.
    ''' </summary>
    Private _installFiles() As InstallFile = New InstallFile(0) {}
    ''' <summary>
    ''' The setter replaces the whole array. If it is set to Nothing, AddInstallFile and
    ''' InstallFilesLength throw NullReferenceException.
    ''' </summary>
    Public Property InstallFiles() As InstallFile()
        Get
            Return _installFiles
        End Get
        Set(ByVal Value As InstallFile())
            _installFiles = Value
        End Set
    End Property

    ''' <summary>
    ''' Like _installFiles, this starts with one empty slot, so the first added key goes to index 1.
    ''' </summary>
    Private _registryKeys() As RegistryKey = New RegistryKey(0) {}
    Public Property RegistryKeys() As RegistryKey()
        Get
            Return _registryKeys
        End Get
        Set(ByVal Value As RegistryKey())
            _registryKeys = Value
        End Set
    End Property

    Private _userInstallFolder As String
    Public Property UserInstallFolder() As String
        Get
            Return _userInstallFolder
        End Get
        Set(ByVal Value As String)
            _userInstallFolder = Value
        End Set
    End Property

    Private _userSelectStartMenu As Boolean
    Public Property UserSelectStartMenu() As Boolean
        Get
            Return _userSelectStartMenu
        End Get
        Set(ByVal Value As Boolean)
            _userSelectStartMenu = Value
        End Set
    End Property

    Private _userSelectDesktopShortcut As Boolean
    Public Property UserSelectDesktopShortcut() As Boolean
        Get
            Return _userSelectDesktopShortcut
        End Get
        Set(ByVal Value As Boolean)
            _userSelectDesktopShortcut = Value
        End Set
    End Property

    Private _installationSource As String
    Public Property InstallationSource() As String
        Get
            Return _installationSource
        End Get
        Set(ByVal Value As String)
            _installationSource = Value
        End Set
    End Property

    Private _installationDestination As String
    Public Property InstallationDestination() As String
        Get
            Return _installationDestination
        End Get
        Set(ByVal Value As String)
            _installationDestination = Value
        End Set
    End Property

    Private _mainApplication As String
    Public Property MainApplication() As String
        Get
            Return _mainApplication
        End Get
        Set(ByVal Value As String)
            _mainApplication = Value
        End Set
    End Property

    Private _includeUninstall As Boolean
    Public Property IncludeUninstall() As Boolean
        Get
            Return _includeUninstall
        End Get
        Set(ByVal Value As Boolean)
            _includeUninstall = Value
        End Set
    End Property

    Private _rebootRequired As Boolean
    Public Property RebootRequired() As Boolean
        Get
            Return _rebootRequired
        End Get
        Set(ByVal Value As Boolean)
            _rebootRequired = Value
        End Set
    End Property

    Private _testRun As Boolean
    Public Property TestRun() As Boolean
        Get
            Return _testRun
        End Get
        Set(ByVal Value As Boolean)
            _testRun = Value
        End Set
    End Property

    Private _pauseBatch As Boolean
    Public Property PauseBatch() As Boolean
        Get
            Return _pauseBatch
        End Get
        Set(ByVal Value As Boolean)
            _pauseBatch = Value
        End Set
    End Property

    Public Sub AddInstallFile(ByVal _fileSpec As InstallFile)

        ' ReDim Preserve with the old Length as the new upper bound grows the array by one element
        ' and keeps the old contents. For example, bounds 0..1 (length 2) become 0..2 (length 3).
        ' Each call copies the whole array.
        ReDim Preserve _installFiles(_installFiles.Length)
        ' After the resize, the last index is the new free slot, so the file is appended.
        _installFiles(_installFiles.Length - 1) = _fileSpec

    End Sub

    Public Function InstallFilesLength() As Int32
        Return _installFiles.Length
    End Function

    ''' <summary>
    ''' There is no range check. An index outside 0 to InstallFilesLength-1 throws
    ''' IndexOutOfRangeException, and index 0 returns Nothing unless the array was replaced.
    ''' </summary>
    Public Function GetInstallFile(ByVal i As Int32) As InstallFile
        Return _installFiles(i)
    End Function

    Public Sub AddRegistryKey(ByVal _regSpec As RegistryKey)
        ' This uses the same grow-by-one-and-append pattern as AddInstallFile.
        ReDim Preserve _registryKeys(_registryKeys.Length)
        _registryKeys(_registryKeys.Length - 1) = _regSpec
    End Sub

    Public Function RegistryKeyLength() As Int32
        Return _registryKeys.Length
    End Function

    ''' <summary>
    ''' As with GetInstallFile, out-of-range indexes throw, and slot 0 is empty by default.
    ''' </summary>
    Public Function GetRegistryKey(ByVal i As Int32) As RegistryKey
        Return _registryKeys(i)
    End Function

    '
    ' Security stuff.  All based on the user name
    ' Could be enhanced to a machine key, name, etc.
    '

    Private _userName As String
    Public Property UserName() As String
        Get
            Return _userName
        End Get
        Set(ByVal Value As String)
            _userName = Value
        End Set
    End Property

    ''' <summary>
    ''' This defaults to 0 and is compared by CheckLicense with the value derived from UserName.
    ''' </summary>
    Private _licenseKey As Int32
    Public Property LicenseKey() As Int32
        Get
            Return _licenseKey
        End Get
        Set(ByVal Value As Int32)
            _licenseKey = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a seed by adding each character code times its 1-based position, then returns the
    ''' first Next() of a Random seeded with it. For example, "AB" gives 65*1 + 66*2 = 197. The key
    ''' then depends on Random producing the same sequence for the same seed.
    ''' </summary>
    Public Function GetLicenseKey(ByVal uName As String) As Int32
        ' A Nothing name throws here. An empty name skips the loop and uses seed 0.
        Dim l As Int32 = uName.Length
        Dim s As Long = 0
        Dim c As Char
        Dim i As Int32
        For i = 0 To l - 1
            c = CType(uName.Substring(i, 1), Char)
            s += (Asc(c) * (i + 1))
        Next

        ' With the default integer overflow checks, a sum above Int32.MaxValue throws
        ' OverflowException here.
        Dim r As New Random(CType(s, Int32))
        ' Next() returns a non-negative value below Int32.MaxValue, so a negative LicenseKey never
        ' matches.
        Return (r.Next())
    End Function

    Public Function CheckLicense() As Boolean
        ' This compares the stored key with one recomputed from UserName. A Nothing UserName makes
        ' GetLicenseKey throw.
        Return LicenseKey = GetLicenseKey(UserName)
    End Function

End Class
