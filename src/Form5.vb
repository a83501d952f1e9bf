''' <summary>
''' Find dialog, the sibling of Form6 (Replace). It searches the pane that had the focus: TextBox2
''' while Form2.FocusOn is "1", TextBox1 otherwise.
''' </summary>
Public Class Form5
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        If TextBox1.Text = "" Then
            Exit Sub
        End If

        ' F3 repeats the search with these values.
        Form2.lastTerm1.Text = TextBox1.Text
        If CheckBox1.Checked Then
            Form2.LastCase.Text = "1"
        Else
            Form2.LastCase.Text = "0"
        End If

        Dim box As EditorTextBox = Form1.TextBox1
        If Form2.FocusOn.Text = "1" Then box = Form1.TextBox2
        ' This is 0 until the search has wrapped to the top once, then 1.
        Dim ueberlauf = 0
        ' InStr is one-based, so this is the first character after the current selection.
        Dim start As Integer = box.SelectionStart + box.SelectionLength + 1
        Dim p As Integer

10:
        If CheckBox1.Checked Then
            ' With the case box checked, the search is ordinal and case-sensitive. For "abcabc"
            ' with "abc" selected at 0, start is 4 and p is 4.
            p = InStr(start, box.Text, TextBox1.Text)
        Else
            ' Without it, both text and term are lowered, so "ABC" also matches "abc".
            p = InStr(start, LCase(box.Text), LCase(TextBox1.Text))
        End If

        If p = 0 Then
            ' The first miss offers a single wrap to the top; a miss after the wrap only reports
            ' the end of the document.
            If ueberlauf = 1 Then
                If Form2.Lang.Text = "1" Then
                    MsgBox("Das Dokumentenende ist erreicht.", MsgBoxStyle.Information, "Suchen")
                Else
                    MsgBox("The end of the document has been reached.", MsgBoxStyle.Information, "Find")
                End If
                Exit Sub
            End If
            ueberlauf = 1
            Dim wrapAnswer
            If Form2.Lang.Text = "1" Then
                wrapAnswer = MsgBox("Das Dokumentenende ist erreicht. Möchten Sie am Anfang des Dokuments fortfahren?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Suchen")
            Else
                wrapAnswer = MsgBox("The end of the document has been reached. Do you want to continue from the beginning of the document?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Find")
            End If
            If wrapAnswer = MsgBoxResult.Yes Then
                ' This restarts the search at the first character of the text. The jump repeats it
                ' with ueberlauf already 1, so a second miss cannot ask again.
                start = 1
                GoTo 10
            End If
            Exit Sub
        End If

        ' As in Form6, the caret is placed at the match first so that Timer1_Tick scrolls it into
        ' view, and only then is the match selected.
        Form1.Activate()
        box.Focus()
        ' InStr gives a one-based position, so p - 1 is the zero-based selection start. In the
        ' example, the match is selected from index 3.
        box.SelectionStart = p - 1
        box.SelectionLength = 0
        Form1.Timer1_Tick(Me, e)
        ' Pending window messages are handled here, so the caret move and scroll take effect
        ' before the selection is widened to the match.
        System.Windows.Forms.Application.DoEvents()
        box.SelectionStart = p - 1
        box.SelectionLength = Len(TextBox1.Text)
        Form1.setPos()
        ' The focus goes back to the dialog, so Find Next can be pressed again at once.
        Me.Activate()
        ' The status line of the pane that was searched is refreshed.
        If Form2.FocusOn.Text = "1" Then
            Form1.updateStatus2()
        Else
            Form1.updateStatus()
        End If
    End Sub

    Sub initForm()
        On Error Resume Next
        If Form2.Lang.Text = "1" Then
            Label1.Text = "&Suchen nach:"
            CheckBox1.Text = "&Groß- und Kleinschreibung berücksichtigen"
            Button1.Text = "Weitersuchen"
            Button2.Text = "Abbrechen"
            Me.Text = "Suchen"
        End If

        ' The last term and case setting, the same values F3 uses, are preset in the dialog.
        TextBox1.Text = Form2.lastTerm1.Text
        If Form2.LastCase.Text = "1" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        Me.Left = Form1.Left + Fix(Form1.Width / 2) - Fix(Me.Width / 2)
        Me.Top = Form1.Top + Fix(Form1.Height / 2) - Fix(Me.Height / 2)
        ' Timer1 moves the focus into the term box once the dialog is up.
        Timer1.Enabled = True
    End Sub

    Private Sub Label1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label1.MouseDown
        On Error Resume Next
        TextBox1.Focus()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Timer1.Enabled = False
        TextBox1.Focus()
    End Sub

    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TextBox1.GotFocus
        On Error Resume Next
        ' The term is selected whenever the box gets the focus, so typing replaces it.
        TextBox1.SelectAll()
    End Sub

    Private Sub Form5_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        Form1.setPos()
        Form1.unsetSearchIsOpen()
    End Sub

    Private Sub Form5_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        On Error Resume Next
        ' While another window is active, the dialog is drawn half transparent; Activated restores
        ' it.
        Me.Opacity = 0.5
    End Sub

    Private Sub Form5_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        On Error Resume Next
        Me.Opacity = 1
    End Sub

    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
        End If
    End Sub
End Class
