' Describes one file to be installed: its path, plus flags for a desktop shortcut, a start menu
' entry, install as a Windows service and COM+ registration. ProductInfo keeps these in its
' InstallFiles array and serializes them as part of the manifest. ID and InstallFilePath share one
' field, so the path also appears as the XML "id" attribute.
Imports System.Xml.Serialization
Public Class InstallFile

    Private _filePath As String
    ''' <summary>
    ''' ID reads and writes the same field as InstallFilePath. Setting either changes both, and on
    ''' deserialization whichever is read last wins.
    ''' </summary>
    <XmlAttribute("id")> _
    Public Property ID() As String
        Get
            Return _filePath
        End Get
        Set(ByVal Value As String)
            _filePath = Value
        End Set
    End Property

    Public Property InstallFilePath() As String
        Get
            Return _filePath
        End Get
        Set(ByVal Value As String)
            _filePath = Value
        End Set
    End Property

    Private _deskTop As Boolean
    Public Property Desktop() As Boolean
        Get
            Return _deskTop
        End Get
        Set(ByVal Value As Boolean)
            _deskTop = Value
        End Set
    End Property

    Private _startMenu As Boolean
    Public Property StartMenu() As Boolean
        Get
            Return _startMenu
        End Get
        Set(ByVal Value As Boolean)
            _startMenu = Value
        End Set
    End Property

    Private _winService As Boolean
    Public Property InstallAsWindowsService() As Boolean
        Get
            Return _winService
        End Get
        Set(ByVal Value As Boolean)
            _winService = Value
        End Set
    End Property

    Private _comPlus As Boolean
    Public Property RegisterAsComPlus() As Boolean
        Get
            Return _comPlus
        End Get
        Set(ByVal Value As Boolean)
            _comPlus = Value
        End Set
    End Property

    ''' <summary>
    ''' The public parameterless constructor lets XmlSerializer create instances while reading a
    ''' manifest.
    ''' </summary>
    Public Sub New()

    End Sub

End Class
