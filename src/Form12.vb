''' <summary>
''' Plain cover shown at the window's bounds while a window started with /n fades in.
''' </summary>
Public Class Form12
End Class
