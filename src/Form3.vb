''' <summary>
''' Counts the words in whichever of Form1's two text boxes Form2.FocusOn selects, shows the count
''' in Label3, and lets the matching dialog's file path be copied. wordCount copies the text into
''' Form2.workCopy with line breaks turned into spaces. It then strips punctuation marks that stand
''' alone between spaces and counts word-ending spaces through the box's selection. During long runs
''' it yields with Application.DoEvents, and cancelCount, cleared on load and set to 1 on closing,
''' makes it stop early. Form2.Lang and Form18.isOn pick German captions and an alternate colour
''' scheme on load.
''' </summary>
Public Class Form3
    ''' <summary>
    ''' Untyped flag: 0 while the form is open, 1 once closing starts; wordCount checks it after
    ''' each DoEvents.
    ''' </summary>
    Private cancelCount

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            wordCount()
        End If
    End Sub

    Public Sub wordCount()
        On Error Resume Next
        ' The wait cursor also acts as a re-entrancy guard, so a click handled during DoEvents
        ' while a count runs exits here.
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Dim strCopy, word As String
        If Form2.FocusOn.Text = "1" Then
            ' The trailing space makes the last word end in a space, so it is counted.
            strCopy = Form1.TextBox2.Text & " "
        Else
            strCopy = Form1.TextBox1.Text & " "
        End If
        strCopy = strCopy.Replace(vbLf & vbLf, " ")
        ' CRLF is replaced before lone LF and CR, so each CRLF becomes one space rather than two.
        strCopy = strCopy.Replace(vbCrLf, " ")
        strCopy = strCopy.Replace(vbLf, " ")
        strCopy = strCopy.Replace(vbCr, " ")
        Form2.workCopy.Text = strCopy
        Dim number As Integer = 0
        ' element(0) stays unset because the loop starts at 1.
        Dim element(0 To 37) As String
        element(1) = "-"
        element(2) = "."
        element(3) = ":"
        element(4) = "!"
        element(5) = "?"
        element(6) = ";"
        element(7) = ","
        element(8) = "_"
        element(9) = "+"
        element(10) = "/"
        element(11) = "\"
        element(12) = "*"
        element(13) = "#"
        element(14) = "("
        element(15) = ")"
        element(16) = "["
        element(17) = "]"
        element(18) = "{"
        element(19) = "}"
        element(20) = "("
        element(21) = """"
        element(22) = "§"
        element(23) = "$"
        element(24) = "€"
        element(25) = "@"
        element(26) = "µ"
        element(27) = "&"
        element(28) = "="
        element(29) = "´"
        element(30) = "`"
        element(31) = "'"
        element(32) = "~"
        element(33) = "<"
        element(34) = ">"
        element(35) = "|"
        element(36) = "^"
        element(37) = "°"
        Dim i As Integer
        Dim timestamp As Double
        timestamp = (Date.UtcNow - New Date(2016, 1, 1)).TotalMilliseconds
        Application.DoEvents()
        ' A cancel seen here skips both passes and jumps to the final display, which then shows 0.
        If cancelCount = 1 Then
            Me.Cursor = Cursors.Arrow
            GoTo 20
        End If
10:     For i = 1 To 37
            Dim Index = 0
            ' InStr is 1-based, so Index - 1 is the zero-based SelectionStart; the three-character
            ' " x " is replaced by one space, so "a - b" becomes "a b" and the dash is not
            ' counted.
            Index = InStr(1, Form2.workCopy.Text, " " & element(i) & " ")
            If Index > 0 Then
                Form2.workCopy.SelectionStart = Index - 1
                Form2.workCopy.SelectionLength = 3
                Form2.workCopy.SelectedText = " "
            End If
            ' At most once a second, the UI gets a turn and a pending close is honoured.
            If timestamp + 1000.0 < (Date.UtcNow - New Date(2016, 1, 1)).TotalMilliseconds Then
                timestamp = (Date.UtcNow - New Date(2016, 1, 1)).TotalMilliseconds
                Application.DoEvents()
                If cancelCount = 1 Then
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If
            ' After any removal the loop restarts at i = 1, which handles overlapping matches: "a
            ' - - b " becomes "a - b " and then "a b ".
            If Index <> 0 Then GoTo 10
        Next i
        Dim lenX As Integer = Len(Form2.workCopy.Text)
        ' Counts each space not preceded by a space, so a run of spaces ends one word and leading
        ' spaces end none: "ab  cd " gives 2.
        word = " "
        ' The loop runs to lenX inclusive; at c = lenX the selection is empty, SelectedText is "",
        ' and nothing is counted.
        For c As Integer = 0 To lenX
            Form2.workCopy.SelectionStart = c
            Form2.workCopy.SelectionLength = 1
            If Form2.workCopy.SelectedText = " " Then
                If word = " " Then GoTo 15
                number = number + 1
            End If
15:         word = Form2.workCopy.SelectedText
            ' Every 750 ms the partial count is shown and a close request is checked.
            If timestamp + 750.0 < (Date.UtcNow - New Date(2016, 1, 1)).TotalMilliseconds Then
                timestamp = (Date.UtcNow - New Date(2016, 1, 1)).TotalMilliseconds
                Label3.Text = number.ToString("n0")
                LinkLabel1.Visible = False
                Label3.Visible = True
                Application.DoEvents()
                If cancelCount = 1 Then
                    Me.Cursor = Cursors.Arrow
                    Exit For
                End If
            End If
        Next
20:     If Microsoft.VisualBasic.Left(Form2.workCopy.Text, 2) = " " & vbLf Then number = number - 1
        If Microsoft.VisualBasic.Left(Form2.workCopy.Text, 2) = " " & vbCr Then number = number - 1
        ' These adjustments can push the count below zero, so it is clamped at 0.
        If number < 0 Then number = 0
        ' Text that is empty after the removals counts as no words.
        If Form2.workCopy.Text = "" Then number = 0
        ' The working copy is cleared so the text is not kept there after counting.
        Form2.workCopy.Text = ""
        Label3.Text = number.ToString("n0")
        LinkLabel1.Visible = False
        Label3.Visible = True
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        cancelCount = 0
        ' Lang "1" switches the captions to German.
        If Form2.Lang.Text = "1" Then
            CopyPathToolStripMenuItem.Text = "&Dateipfad kopieren"
            Label4.Text = "Wörter:"
            LinkLabel1.Text = "Wörter zählen"
        End If
        ' Keeps each value label and the link on the same row as its caption label.
        Label2.Top = Label1.Top
        Label3.Top = Label4.Top
        LinkLabel1.Top = Label4.Top
        ' When Form18.isOn is "1", the form takes Form18's background colour and the link gets a
        ' pale colour in every state.
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
            LinkLabel1.ActiveLinkColor = Drawing.Color.FromArgb(224, 224, 255)
            LinkLabel1.DisabledLinkColor = Drawing.Color.FromArgb(224, 224, 255)
            LinkLabel1.LinkColor = Drawing.Color.FromArgb(224, 224, 255)
        End If
    End Sub

    Private Sub CopyPathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyPathToolStripMenuItem.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        ' The path comes from the dialog paired with the same text box that wordCount reads.
        If Form2.FocusOn.Text = "1" Then
            Clipboard.SetText(Form1.OpenFileDialog2.FileName)
        Else
            Clipboard.SetText(Form1.OpenFileDialog1.FileName)
        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        On Error Resume Next
        If Form2.FocusOn.Text = "0" Then
            ' When FocusOn is "0", the menu does not open while Form1's name shows the untitled
            ' caption in either language.
            If Form1.Dateiname.Text = "Unbenannt" Or Form1.Dateiname.Text = "Untitled" Then e.Cancel = True
        End If
    End Sub

    Private Sub Form3_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        ' The flag is set before DoEvents so a running wordCount sees it on its next check and
        ' stops.
        cancelCount = 1
        Application.DoEvents()
    End Sub
End Class
