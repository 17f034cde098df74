' Stand-in for the Windows Script Host object model (COM library IWshRuntimeLibrary), which does not
' exist outside Windows. It holds only the members Configurator99 and Uninstall call: the special
' folders of this user, and shortcuts written as text files (one "Field=value" line per field).
Imports System.IO

Public Class WshShell

    Public ReadOnly Property SpecialFolders() As IWshCollection
        Get
            Return New IWshCollection
        End Get
    End Property

    Public Function CreateShortcut(ByVal PathLink As String) As Object
        Return New IWshShortcut(PathLink)
    End Function

End Class

Public Class IWshCollection

    ' A name of Environment.SpecialFolder ("Desktop", "Programs"); a folder the platform does not
    ' have is kept under this user's application data. The folder is made when missing.
    Default Public ReadOnly Property Item(ByVal Index As Object) As String
        Get
            Dim folder As String = Environment.GetFolderPath(CType([Enum].Parse(GetType(Environment.SpecialFolder), CStr(Index)), Environment.SpecialFolder))
            If folder = "" Then folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), CStr(Index))
            Directory.CreateDirectory(folder)
            Return folder
        End Get
    End Property

End Class

Public Class IWshShortcut

    Public FullName As String
    Public TargetPath As String
    Public WindowStyle As Integer
    Public Description As String
    Public WorkingDirectory As String
    Public IconLocation As String

    Public Sub New(ByVal PathLink As String)
        FullName = PathLink
    End Sub

    Public Sub Save()
        File.WriteAllLines(FullName, New String() {"TargetPath=" & TargetPath, "WindowStyle=" & WindowStyle, _
            "Description=" & Description, "WorkingDirectory=" & WorkingDirectory, "IconLocation=" & IconLocation})
    End Sub

End Class
