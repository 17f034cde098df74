''' <summary>
''' Declares the Form4 class, and this code adds no members or handlers to it.
''' </summary>
Public Class Form4

End Class
