Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Diagnostics

''' <summary>
''' ComClass uses the three GUID constants below to expose the public members through a COM class,
''' interface and event interface.
''' </summary>
<ComClass(NetComponent.ClassId, NetComponent.InterfaceId, NetComponent.EventsId)> _
Public Class NetComponent
    Implements ISampleInterface

    Public Const ClassId As String = "BD04E5E1-8C37-4328-B0B4-FBC83F4164BA"
    Public Const InterfaceId As String = "AFB93F65-ED15-4BF9-8619-3C926B79773B"
    Public Const EventsId As String = "F6EA70EA-83FA-4ADE-B6BC-1074E67C368A"

    ''' <summary>
    ''' Cancel is ByRef, so a handler can set it and the caller of RaiseTheEvent sees the change
    ''' through its own ByRef argument.
    ''' </summary>
    Public Delegate Sub SampleEventEventHandler(ByVal arg As String, ByRef Cancel As Boolean)
    Public Event SampleEvent As SampleEventEventHandler

    Public PublicField As Double
    Private PrivateField As String

    ''' <summary>
    ''' Backing string shared by SetString/GetString and ReadWriteProperty. Both getters append the
    ''' same suffix, so writing "x" and then reading gives "x from 'NetComponent'".
    ''' </summary>
    Private s As String

    'this method has no parameters and a string return value
    Public Function GetString() As String
        Return s & " from 'NetComponent'"
    End Function
    Public Sub SetString(ByVal Value As String)
        s = Value
    End Sub

    Private _url As String
    Private _referer As String
    Public Sub setURL(ByVal url As String)
        _url = url
    End Sub
    Public Function GetURL() As String
        Return _url
    End Function
    Public Sub SetReferer(ByVal ref As String)
        _referer = ref
    End Sub
    Private _linkCount As Integer
    Private _links() As String
    Private _linklabels() As String
    Private _linkIndex As Integer

    Public Sub SetLinkCount(ByVal cnt As Integer)
        _linkCount = cnt
        ' ReDim with upper bound cnt creates cnt+1 slots, so cnt 2 allows indexes 0..2. It also
        ' discards earlier links, and resetting _linkIndex restarts filling at 0.
        ReDim _links(_linkCount)
        ReDim _linklabels(_linkCount)
        _linkIndex = 0
    End Sub
    ''' <summary>
    ''' Fills the next slot in order and needs SetLinkCount first. Calls beyond cnt+1 run past the
    ''' array bounds.
    ''' </summary>
    Public Sub SetLink(ByVal lnk As String, ByVal txt As String)
        _links(_linkIndex) = lnk
        _linklabels(_linkIndex) = txt
        _linkIndex = _linkIndex + 1
    End Sub

    ''' <summary>
    ''' Each component instance keeps one Process object, and every launch reuses it.
    ''' </summary>
    Dim proc As Process = New Process()
    Dim procStarted As Boolean = False

    Public Sub LaunchWindowsApplication1()
        Dim objRegKey As RegistryKey
        Dim strFolderName As String

        proc.StartInfo.FileName = "WindowsApplication1.exe"

        'Open the registry key

        objRegKey = Registry.LocalMachine.OpenSubKey("Software\SampleProject")

        'Get the value and convert it to a string.

        If Not objRegKey Is Nothing Then
            strFolderName = CStr(objRegKey.GetValue("InstalledFolder"))
            objRegKey.Close()
        End If
        ' The working directory comes from the InstalledFolder value under
        ' HKLM\Software\SampleProject, and the relative file name is resolved there; without that
        ' key it stays empty and the file name is looked up as from the current folder.
        proc.StartInfo.WorkingDirectory = strFolderName
        ' The URL stored by setURL is passed as a single quoted command-line argument.
        proc.StartInfo.Arguments = QuoteArgument(_url)
        proc.Start()
        procStarted = True

    End Sub

    ''' <summary>
    ''' Quotes one argument by the Windows command-line backslash rules. Backslashes are counted and
    ''' doubled only when a quote or the closing quote follows them.
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal arg As String) As String
        ' Nothing or an empty string is returned unchanged, with no quotes added.
        If arg Is Nothing OrElse arg.Length = 0 Then Return arg
        Dim sb As New System.Text.StringBuilder
        Dim backslashes As Integer = 0
        sb.Append(""""c)
        For Each c As Char In arg
            If c = "\"c Then
                backslashes += 1
            ElseIf c = """"c Then
                ' Backslashes before a literal quote are doubled, and one more escapes the quote,
                ' so a\"b becomes "a\\\"b".
                sb.Append("\"c, backslashes * 2 + 1)
                sb.Append(c)
                backslashes = 0
            Else
                sb.Append("\"c, backslashes)
                sb.Append(c)
                backslashes = 0
            End If
        Next
        ' Trailing backslashes are doubled so they don't escape the closing quote, so C:\dir\
        ' becomes "C:\dir\\".
        sb.Append("\"c, backslashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function
    Public Property ReadWriteProperty() As String
        Get
            Return s & " from 'NetComponent'"
        End Get
        Set(ByVal Value As String)
            s = Value
        End Set
    End Property
    ''' <summary>
    ''' SpecialName marks this as a property getter. It ignores Index and always returns True.
    ''' </summary>
    <System.Runtime.CompilerServices.SpecialName()> _
    Public Function get_ReadOnlyProperty(ByVal Index As Integer) As Boolean
        get_ReadOnlyProperty = True
    End Function

    Public Sub RaiseTheEvent(ByVal arg As String, ByRef Cancel As Boolean)
        RaiseEvent SampleEvent(arg, Cancel)
    End Sub

    'a method which throws an exception
    Public Sub ThrowTheException()
        ' Throws the .NET exception mapped to this HRESULT, so COM clients receive that failure
        ' code.
        Marshal.ThrowExceptionForHR(&H80001234)
    End Sub

    Public Function ArrayMethod(ByRef sourceArr() As Byte) As Integer()
        'no code
    End Function
    'overload
    Public Function ArrayMethod(ByRef sourceArr() As Integer) As Integer()
        'no code
    End Function

    Private Sub SampleMethod(ByVal arg As Integer) Implements ISampleInterface.SampleMethod
    End Sub
End Class

Public Structure SampleType
    Public Element As Long
End Structure
Public Interface ISampleInterface
    Sub SampleMethod(ByVal arg As Integer)
End Interface
