' Describes one registry value for the setup utility: an ID written as the XML "id" attribute, the
' key path, the value name, a Boolean ValueType, and both a string and an Int32 value. Nothing
' here chooses between the two values. ProductInfo stores these in its RegistryKeys array.
Imports System.Xml.Serialization
Public Class RegistryKey
    ' This class just holds the data.  You have to write code into the
    ' setup utility to actually change the registry

    Private _id As String
    <XmlAttribute("id")> _
    Public Property ID() As String
        Get
            Return _id
        End Get
        Set(ByVal Value As String)
            _id = Value
        End Set
    End Property

    Private _key As String
    Public Property Key() As String
        Get
            Return _key
        End Get
        Set(ByVal Value As String)
            _key = Value
        End Set
    End Property

    Private _name As String
    Public Property FieldName() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property

    Private _valueType As Boolean
    Public Property ValueType() As Boolean
        Get
            Return _valueType
        End Get
        Set(ByVal Value As Boolean)
            _valueType = Value
        End Set
    End Property

    Private _stringValue As String
    Public Property StringValue() As String
        Get
            Return _stringValue
        End Get
        Set(ByVal Value As String)
            _stringValue = Value
        End Set
    End Property

    Private _integerValue As Int32
    ''' <summary>
    ''' The value is stored as a signed Int32, so a DWORD above 2147483647 must be held as its
    ''' negative equivalent.
    ''' </summary>
    Public Property DwordValue() As Int32
        Get
            Return _integerValue
        End Get
        Set(ByVal Value As Int32)
            _integerValue = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor to rebuild entries from a manifest.
    ''' </summary>
    Public Sub New()

    End Sub

End Class
