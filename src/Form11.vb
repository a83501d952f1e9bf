''' <summary>
''' Hidden form that holds the print field; it is never shown.
''' </summary>
Public Class Form11
End Class
