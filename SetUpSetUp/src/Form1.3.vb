Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.Win32
Imports IWshRuntimeLibrary


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
