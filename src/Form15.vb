''' <summary>
''' Insert Special Character: a grid of buttons, each inserting its own Text into the main text
''' through Form1.insertSCNow.
''' </summary>
Public Class Form15
    ''' <summary>
    ''' Each character of this string becomes one button, in string order, laid out twelve to a row.
    ''' </summary>
    Const chars = "€£¥¢©®™§¶°±×÷≠≤≥½¼¾¹²³µ‰•…–—„“”‚‘’«»‹›→←↑↓↔⇒äöüßÄÖÜéèêàâçñ"

    Private Sub Form15_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' The grid is built only while the form has fewer than two controls. A later Load of the
        ' same instance therefore finds the grid already there and does not add a second set.
        If Controls.Count < 2 Then
            For i = 0 To chars.Length - 1
                Dim b As New Button()
                b.Text = chars(i)
                b.Font = New Font("Segoe UI", 11.0!)
                b.Size = New Size(34, 30)
                ' Buttons step 36 pixels across and 32 down from a 12-pixel margin. For example, i
                ' = 13 gives column 1 and row 1, so the button sits at (48, 44).
                b.Location = New Point(12 + (i Mod 12) * 36, 12 + (i \ 12) * 32)
                b.UseVisualStyleBackColor = True
                AddHandler b.Click, AddressOf Char_Click
                Controls.Add(b)
            Next
        End If
        If Form2.Lang.Text = "1" Then
            Me.Text = "Sonderzeichen einfügen"
            Button1.Text = "Schließen"
        End If
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
        End If
    End Sub

    Private Sub Char_Click(sender As Object, e As EventArgs)
        On Error Resume Next
        ' The button's own Text is the single character it inserts, so one handler serves the
        ' whole grid.
        Form1.insertSCNow(sender.Text)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        Me.Close()
    End Sub
End Class
