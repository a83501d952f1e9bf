''' <summary>
''' Hidden helper form. isOn holds "1" while the system's high-contrast mode is on, and BackColor
''' is then the dark background that the dialogs and the menu bar take.
''' </summary>
Public Class Form18
    Public Sub checkContrast()
        On Error Resume Next
        If SystemInformation.HighContrast Then
            isOn.Text = "1"
            Me.BackColor = Color.FromArgb(32, 32, 32)
        Else
            isOn.Text = "0"
        End If
    End Sub
End Class
