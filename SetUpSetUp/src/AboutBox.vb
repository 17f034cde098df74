Public Class AboutBox

    ''' <summary>
    ''' Must be assigned before the dialog is shown, because Load centers the dialog on it.
    ''' </summary>
    Public bossForm As Form1

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Left = bossForm.Left + (bossForm.Width - Width) / 2
        Top = bossForm.Top + (bossForm.Height - Height) / 2
        labVersion.Text = "Version " & Application.ProductVersion
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub

End Class
