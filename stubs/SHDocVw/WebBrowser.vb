' Stand-in for Internet Explorer's browser object (COM library SHDocVw), which does not exist outside
' Windows. It renders nothing: a local file's text is its document, and any other address is shown
' as one it cannot display. AxSHDocVw.AxWebBrowser shows that document in a window.
Imports System.IO

Public Class WebBrowser

    Public Document As String

    Public Sub Navigate(ByVal URL As String)
        If File.Exists(URL) Then
            Document = File.ReadAllText(URL)
        Else
            Document = "This page cannot be displayed: " & URL
        End If
    End Sub

End Class
