Imports System.Runtime.InteropServices

''' <summary>
''' Stand-in for the Windows Script Host's WScript.Shell, compiled into Editor.exe so that
''' CreateObject("WScript.Shell") finds it. CreateShortcut returns a shortcut whose Save writes a
''' small text form of its fields at its path.
''' </summary>
<ProgId("WScript.Shell")>
Public Class WshShell
    Public Function CreateShortcut(path As String) As WshShortcut
        Return New WshShortcut(path)
    End Function
End Class

Public Class WshShortcut
    Private ReadOnly path As String
    Public Property TargetPath As String = ""
    Public Property Arguments As String = ""
    Public Property WindowStyle As Integer
    Public Property IconLocation As String = ""

    Public Sub New(path As String)
        Me.path = path
    End Sub

    Public Sub Save()
        IO.File.WriteAllText(path, "[Shortcut]" & vbLf & "TargetPath=" & TargetPath & vbLf & "Arguments=" & Arguments & vbLf &
                             "WindowStyle=" & WindowStyle & vbLf & "IconLocation=" & IconLocation & vbLf)
    End Sub
End Class
