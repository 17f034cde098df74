Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Drawing.Bitmap
Imports System.Drawing
Imports SetUpManifest

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
