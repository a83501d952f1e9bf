''' <summary>
''' Sort dialog. Ok sorts the lines of the main text through Form1.sortieren, ascending while
''' RadioButton1 is checked and descending otherwise.
''' </summary>
Public Class Form13
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        Form1.sortieren()
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Sub initForm()
        On Error Resume Next
        If Form2.Lang.Text = "1" Then
            Me.Text = "Sortieren"
            RadioButton1.Text = "&Aufsteigend"
            RadioButton2.Text = "A&bsteigend"
            Button2.Text = "Abbrechen"
        End If
        RadioButton1.Checked = True
        Me.Left = Form1.Left + Fix(Form1.Width / 2) - Fix(Me.Width / 2)
        Me.Top = Form1.Top + Fix(Form1.Height / 2) - Fix(Me.Height / 2)
    End Sub

    Private Sub Form13_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
        End If
    End Sub
End Class
