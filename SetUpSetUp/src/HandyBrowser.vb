Imports System.IO

Public Class HandyBrowser

    ''' <summary>
    ''' Set by the caller before Show: an address to open, or else the solution folder whose
    ''' ReadMe.htm is shown.
    ''' </summary>
    Public SolutionFolder As String
    Public _url As String

    Private Sub HandyBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _url <> "" Then
            AxWebBrowser1.Navigate(_url)
        Else
            AxWebBrowser1.Navigate(SolutionFolder & Path.DirectorySeparatorChar & "ReadMe.htm")
        End If
    End Sub

End Class
