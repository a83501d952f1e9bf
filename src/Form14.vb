''' <summary>
''' "Please wait" dialog of the first-letter commands. The one-shot Timer1 converts
''' Form2.workCopy.Text in place and closes the dialog. Mode 0 capitalises the first letter of
''' every word, mode 1 the first letter of every sentence.
''' </summary>
Public Class Form14
    Dim mode = 0

    Public Sub setMode(m As Integer)
        mode = m
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Timer1.Enabled = False
        Dim c() As Char = Form2.workCopy.Text.ToCharArray()
        ' Mode 0: a word starts the text or follows a space, tab or line break. Mode 1: a sentence
        ' starts the text or follows ".", "!" or "?" and white space; its first character is
        ' raised when it is a letter.
        Dim capNext = True, ended = False
        For i = 0 To c.Length - 1
            Dim white = c(i) = " "c Or c(i) = vbTab Or c(i) = vbCr Or c(i) = vbLf
            If mode = 0 Then
                If capNext Then c(i) = Char.ToUpper(c(i))
                capNext = white
            ElseIf white Then
                If ended Then capNext = True
            Else
                If capNext Then c(i) = Char.ToUpper(c(i))
                capNext = False
                ended = c(i) = "."c Or c(i) = "!"c Or c(i) = "?"c
            End If
        Next
        Form2.workCopy.Text = New String(c)
        Me.Close()
    End Sub

    Private Sub Form14_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        If Form2.Lang.Text = "1" Then
            Me.Text = "Bitte warten"
            Label1.Text = "Bitte warten Sie..."
        End If
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
        End If
    End Sub
End Class
