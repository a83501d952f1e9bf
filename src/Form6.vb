''' <summary>
''' Runs search-and-replace over the text box of Form1, either one match at a time with a
''' confirmation for each, or for every match in one pass. The last search term, replacement and
''' case flag are kept in Form2's text boxes: initForm loads them into this dialog, and every search
''' writes them back. Form1.setNotNow is called before any change and Form1.unsetNotNow afterwards.
''' The first replace after initForm also calls Form1.createUndo. A match is found with InStr, which
''' counts from 1, and is shown by converting it to the zero-based SelectionStart of Form1's text
''' box.
''' </summary>
Public Class Form6
    ''' <summary>
    ''' Set to 1 by initForm and cleared by the first replace or replace-all, so Form1.createUndo
    ''' runs once per initForm and not once per click.
    ''' </summary>
    Dim createUndoNow
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' An empty term is refused because InStr finds an empty string at every start position,
        ' and the loops would never end.
        If TextBox1.Text = "" Then
            Exit Sub
        End If

        Form1.setNotNow()

        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
        End If

        Dim start As Integer, p As Integer
        Form2.lastTerm1.Text = TextBox1.Text
        Form2.lastTerm2.Text = TextBox2.Text

        If CheckBox1.Checked Then
            Form2.LastCase.Text = "1"
        Else
            Form2.LastCase.Text = "0"
        End If
        ' Stays 0 until the first miss. It then becomes 1, so the second miss in the same click
        ' ends the search instead of offering to wrap again.
        Dim ueberlauf = 0

        Do
            '
            'then lookup
            '
5:
            ' With the caret at 0 and nothing selected, start keeps its value, which is 0 on the
            ' first pass or after a wrap, and the search goes from the top. Otherwise start is
            ' SelectionStart + 2. SelectionStart + 1 would be the 1-based position of the current
            ' match, so + 2 skips past it. For example, a match selected at 9 gives start 11, and
            ' the search resumes at zero-based 10.
            If Form1.TextBox1.SelectionStart + Form1.TextBox1.SelectionLength = 0 Then
            Else
                start = Form1.TextBox1.SelectionStart + 2
            End If

10:
            p = 0
            If start = 0 Then
                If CheckBox1.Checked Then
                    ' The document is prefixed with four spaces, so InStr returns the match
                    ' position plus four, and p - 5 turns it into a zero-based caret position. For
                    ' example, a match at the very first character gives p = 5 and SelectionStart
                    ' 0. The search starts at 5, so a term that begins with a blank is not matched
                    ' in the spaces.
                    p = InStr(5, "    " + Form1.TextBox1.Text, TextBox1.Text)
                Else
                    p = InStr(5, "    " + LCase(Form1.TextBox1.Text), LCase(TextBox1.Text))
                End If
                If p <> 0 Then
                    Form1.Activate()
                    Form1.TextBox1.Focus()
                    Form1.TextBox1.SelectionStart = p - 5
                    Form1.TextBox1.SelectionLength = 0
                    Form1.Timer1_Tick(Me, e)
                    System.Windows.Forms.Application.DoEvents()
                    Form1.TextBox1.SelectionStart = p - 5
                    Form1.TextBox1.SelectionLength = Len(TextBox1.Text)
                    '
                    'activate form returning to prior form after search
                    '
                    Me.Activate()
                    Form1.updateStatus()
                End If
            Else
                If CheckBox1.Checked Then
                    p = InStr(start, Form1.TextBox1.Text, TextBox1.Text)
                Else
                    p = InStr(start, LCase(Form1.TextBox1.Text), LCase(TextBox1.Text))
                End If
                If p <> 0 Then
                    Form1.Activate()
                    Form1.TextBox1.Focus()
                    ' Turns the 1-based InStr result into a zero-based caret position. The caret
                    ' is placed first, Form1.Timer1_Tick runs and pending messages are handled,
                    ' and only then is the whole match selected.
                    Form1.TextBox1.SelectionStart = p - 1
                    Form1.TextBox1.SelectionLength = 0
                    Form1.Timer1_Tick(Me, e)
                    System.Windows.Forms.Application.DoEvents()
                    Form1.TextBox1.SelectionStart = p - 1
                    Form1.TextBox1.SelectionLength = Len(TextBox1.Text)
                    '
                    'activate form returning to prior form after search
                    '
                    Me.Activate()
                    Form1.updateStatus()
                End If
            End If

            ' On a miss the caret moves one place on. The first miss asks whether to wrap around,
            ' and a second miss only reports the end.
            If p = 0 Then
                Form1.TextBox1.SelectionStart = Form1.TextBox1.SelectionStart + 1
                If ueberlauf = 1 Then
                    '
                    'zweite Runde
                    '
                    If Form2.Lang.Text = "1" Then
                        MsgBox("Das Dokumentenende ist erreicht.", MsgBoxStyle.Information, "Ersetzen")
                    Else
                        MsgBox("The end of the document has been reached.", MsgBoxStyle.Information, "Replace")
                    End If
                Else
                    ueberlauf = 1
                    Dim wrapAnswer
                    If Form2.Lang.Text = "1" Then
                        wrapAnswer = MsgBox("Das Dokumentenende ist erreicht. Möchten Sie am Anfang des Dokuments fortfahren?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Ersetzen")
                    Else
                        wrapAnswer = MsgBox("The end of the document has been reached. Do you want to continue from the beginning of the document?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Replace")
                    End If
                    If wrapAnswer = MsgBoxResult.Yes Then
                        ' The caret is reset to 0 with no selection, and start to 0, so that after
                        ' GoTo 5 the check at the top leaves start at 0 and the prefixed search
                        ' from the document start is used.
                        Form1.TextBox1.SelectionStart = 0
                        Form1.TextBox1.SelectionLength = 0
                        start = 0
                        GoTo 5
                    End If
                End If
                Form1.unsetNotNow()
                Exit Sub
            End If

            Dim replaceAnswer
            If Form2.Lang.Text = "1" Then
                replaceAnswer = MsgBox("Möchten Sie dieses Vorkommen ersetzen?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Ersetzen")
            Else
                replaceAnswer = MsgBox("Do you want to replace this appearance?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Replace")
            End If
            ' Yes replaces the selection. No leaves the caret on the match, and the next pass
            ' moves past it. Cancel leaves the loop.
            If replaceAnswer = MsgBoxResult.Yes Then
                Dim p1 = Form1.TextBox1.SelectionStart

                '
                'Replace Text 
                '
                Form1.TextBox1.SelectedText = TextBox2.Text

                ' Puts the caret one character before the end of the inserted text, so the + 2 at
                ' the top resumes just after it. For example, p1 = 4 with a three-letter
                ' replacement gives SelectionStart 6 and start 8, which is zero-based 7, the first
                ' character after the replacement.
                Form1.TextBox1.SelectionStart = p1 + Len(TextBox2.Text) - 1
                Form1.updateStatus()
            End If
            If replaceAnswer = MsgBoxResult.Cancel Then
                Exit Do
            End If
        Loop
        Form1.unsetNotNow()
    End Sub

    '
    'replace all
    '
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Form1.setNotNow()

        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
        End If


        ' Replace-all always begins at the first character, whatever the caret position.
        Dim start = 1, p
        Form2.lastTerm1.Text = TextBox1.Text
        Form2.lastTerm2.Text = TextBox2.Text

        If CheckBox1.Checked Then
            Form2.LastCase.Text = "1"
        Else
            Form2.LastCase.Text = "0"
        End If

10:
        p = 0
        If CheckBox1.Checked Then
            p = InStr(start, Form1.TextBox1.Text, TextBox1.Text)
        Else
            p = InStr(start, LCase(Form1.TextBox1.Text), LCase(TextBox1.Text))
        End If

        If p > 0 Then
            Form1.TextBox1.SelectionStart = p - 1
            Form1.TextBox1.SelectionLength = Len(TextBox1.Text)
            '
            'replace with new text
            '
            Form1.TextBox1.SelectedText = TextBox2.Text

            ' Continues right after the inserted text, so a replacement that contains the search
            ' term is not matched again. For example, replacing "a" with "ba" in "aa": p = 1 gives
            ' "baa", and start = 3 finds the original second "a".
            start = p + Len(TextBox2.Text)
            GoTo 10
        Else
20:
            ' The status update, the unsetNotNow call and the cursor reset happen once, after the
            ' last match.
            Form1.updateStatus()
            Form1.unsetNotNow()
            Me.Cursor = System.Windows.Forms.Cursors.Arrow
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Must be called before the dialog is used. It is the only place that sets createUndoNow to 1
    ''' and starts Timer1.
    ''' </summary>
    Sub initForm()
        On Error Resume Next
        If Form2.Lang.Text = "1" Then
            Label1.Text = "&Suchen nach:"
            Label2.Text = "&Ersetzen durch:"
            CheckBox1.Text = "&Groß- und Kleinschreibung berücksichtigen"
            Button1.Text = "Ersetzen"
            Button2.Text = "Abbrechen"
            Button3.Text = "Alle ersetzen"
            Me.Text = "Ersetzen"
        End If

        TextBox1.Text = Form2.lastTerm1.Text
        TextBox2.Text = Form2.lastTerm2.Text
        If Form2.LastCase.Text = "1" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        ' Centres the dialog over Form1 using whole-pixel halves. For example, Form1 at Left 100
        ' with Width 801 and a dialog Width 300 gives 100 + 400 - 150 = 350.
        Me.Left = Form1.Left + Fix(Form1.Width / 2) - Fix(Me.Width / 2)
        Me.Top = Form1.Top + Fix(Form1.Height / 2) - Fix(Me.Height / 2)
        createUndoNow = 1
        ' Focus goes to the search box on the first tick, after initForm has returned, and the
        ' timer turns itself off so it fires only once.
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Clicking or focusing a label sends the focus on to the text box it belongs to.
    ''' </summary>
    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        On Error Resume Next
        TextBox1.Focus()
    End Sub

    Private Sub Label1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.GotFocus
        On Error Resume Next
        TextBox1.Focus()
    End Sub
    Private Sub Label2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.GotFocus
        On Error Resume Next
        TextBox2.Focus()
    End Sub

    Private Sub Label2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseDown
        On Error Resume Next
        TextBox2.Focus()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Timer1.Enabled = False
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Selecting the whole entry on focus lets a typed term replace the recalled one at once.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        On Error Resume Next
        TextBox1.SelectAll()
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        On Error Resume Next
        TextBox2.SelectAll()
    End Sub

    Private Sub Form6_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        Form1.setPos()
        Form1.unsetReplaceisOpen()
    End Sub

    ''' <summary>
    ''' The dialog is half transparent while another window is active, and fully opaque again once
    ''' it is activated.
    ''' </summary>
    Private Sub Form6_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        On Error Resume Next
        Me.Opacity = 0.5
    End Sub

    Private Sub Form6_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        On Error Resume Next
        Me.Opacity = 1
    End Sub

    'find
    Private Sub FindToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FindToolStripMenuItem.Click
        On Error Resume Next

        ' Only the search term and case flag are stored, since the find handler in Form1 is given
        ' no replacement. The replacement kept in Form2 stays unchanged.
        Form2.lastTerm1.Text = TextBox1.Text
        If CheckBox1.Checked Then
            Form2.LastCase.Text = "1"
        Else
            Form2.LastCase.Text = "0"
        End If
        Form1.FindToolStripMenuItem_Click(Me, e)
    End Sub

    Private Sub Form6_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' The background colour is taken from Form18 only while its isOn box holds "1".
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
        End If
    End Sub
End Class
