' Stand-in for Internet Explorer's browser control as Windows Forms hosts it (ActiveX wrapper
' AxSHDocVw.AxWebBrowser), which does not exist outside Windows: a read-only text control that
' shows the document of the SHDocVw.WebBrowser stand-in.
Public Class AxWebBrowser
    Inherits System.Windows.Forms.TextBox

    Private ocx As New SHDocVw.WebBrowser

    Public Sub New()
        Multiline = True
        Me.ReadOnly = True
        ScrollBars = System.Windows.Forms.ScrollBars.Both
    End Sub

    Public Sub Navigate(ByVal URL As String)
        ocx.Navigate(URL)
        Text = ocx.Document
    End Sub

End Class
