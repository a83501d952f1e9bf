''' <summary>
''' About dialog: the program's name, its version and the assembly's copyright.
''' </summary>
Public Class Form8
    Private Sub Form8_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        Label2.Text = "Version " & My.Application.Info.Version.ToString & vbCrLf & My.Application.Info.Copyright
        If Form2.Lang.Text = "1" Then
            Me.Text = "Über"
        End If
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        ' The one-shot timer gives Button1 the focus once the dialog is shown, so Enter closes it.
        Timer1.Enabled = False
        Button1.Focus()
    End Sub
End Class
