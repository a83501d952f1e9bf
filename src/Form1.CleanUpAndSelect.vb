' Holds the Form1 menu handlers that clean up whitespace and line breaks, insert a page-break
' marker, open the help file, and select the word or paragraph at the caret. The editing handlers
' act on TextBox1 only. Each one first copies the text and selection into Form2.coUndo,
' coUndoSelStart and coUndoSelLength. It then raises notNow while it rewrites TextBox1.Text and
' calls updateStatus afterwards. Form2.FocusOn decides which box is used: when it holds "1", the
' editing handlers beep and return, while the two selection handlers work on TextBox2. Form2.Lang
' holding "1" switches every message to German.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Strips spaces and tabs that touch a CrLf, repeating the replacements until a pass no longer
    ''' changes the length.
    ''' </summary>
    Private Sub RemoveLeadingAndTrailingSpacesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveLeadingAndTrailingSpacesToolStripMenuItem.Click
        On Error Resume Next
        ' When Form2.FocusOn holds "1", the handler stops here, so none of the text or undo state
        ' changes.
        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If
        Dim strLen As Integer
        Dim result As Object
        ' Asks only when the selection is partial: an empty selection, or one covering the whole
        ' text, goes straight to the edit, since the change ignores the selection anyway.
        If TextBox1.SelectionLength > 0 And TextBox1.SelectionLength < Len(TextBox1.Text) Then
            If Form2.Lang.Text = "1" Then
                result = MsgBox("Diese Änderung wird auf den gesamten Text angewendet. Möchten Sie fortfahren?", vbQuestion + vbYesNo, "Führende und nachgestellte Leerzeichen entfenen")
            Else
                result = MsgBox("This change will be applied to the complete text. Do you want to continue?", vbQuestion + vbYesNo, "Remove Leading and Trailing Spaces")
            End If
            If result = vbNo Then
                Exit Sub
            End If
        End If
        Cursor = Cursors.WaitCursor
        notNow = 1
        ' The undo copy is taken only after the user has confirmed, so answering No leaves the
        ' previous undo state in place.
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength
        strLen = Len(TextBox1.Text)
        ' Replace does not rescan its own output, so each pass removes only one blank after each
        ' break: "\r\n   x" becomes "\r\n  x" and then needs two more passes. An unchanged length
        ' ends the loop, and &H1000 caps it at 4096 passes. Text before the first CrLf has no
        ' break in front of it, so its leading blanks stay.
        For i = 1 To &H1000
            TextBox1.Text = TextBox1.Text.Replace(vbCrLf + " ", vbCrLf)
            TextBox1.Text = TextBox1.Text.Replace(vbCrLf + vbTab, vbCrLf)
            If strLen = Len(TextBox1.Text) Then
                Exit For
            End If
            strLen = Len(TextBox1.Text)
        Next
        ' Trailing blanks use the same loop, one blank before each CrLf per pass. The last line
        ' has no CrLf after it, so its trailing blanks are kept.
        strLen = Len(TextBox1.Text)
        For i = 1 To &H1000
            TextBox1.Text = TextBox1.Text.Replace(" " + vbCrLf, vbCrLf)
            TextBox1.Text = TextBox1.Text.Replace(vbTab + vbCrLf, vbCrLf)
            If strLen = Len(TextBox1.Text) Then
                Exit For
            End If
            strLen = Len(TextBox1.Text)
        Next
        notNow = 0
        updateStatus()
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Collapses every run of CrLfs to a single one, so no empty lines remain, then trims one break
    ''' from each end of the text.
    ''' </summary>
    Private Sub RemoveAllEmptyLinesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveAllEmptyLinesToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If
        Dim strLen As Integer
        Dim result As Object
        If TextBox1.SelectionLength > 0 And TextBox1.SelectionLength < Len(TextBox1.Text) Then
            If Form2.Lang.Text = "1" Then
                result = MsgBox("Diese Änderung wird auf den gesamten Text angewendet. Möchten Sie fortfahren?", vbYesNo + vbQuestion, "Alle Leerzeilen entfernen")
            Else
                result = MsgBox("This change will be applied to the complete text. Do you want to continue?", vbYesNo + vbQuestion, "Remove All Empty Lines")
            End If
            If result = vbNo Then
                Exit Sub
            End If
        End If
        Cursor = Cursors.WaitCursor
        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength
        strLen = Len(TextBox1.Text)
        For i = 1 To &H1000
            ' Each pass roughly halves a run of breaks. Three CrLfs become two and then one, after
            ' which the length no longer changes and the loop stops.
            TextBox1.Text = TextBox1.Text.Replace(vbCrLf + vbCrLf, vbCrLf)
            If strLen = Len(TextBox1.Text) Then
                Exit For
            End If
            strLen = Len(TextBox1.Text)
        Next
        ' After the collapse, at most one CrLf can remain at each end. Dropping it removes an
        ' empty first or last line.
        If Strings.Left(TextBox1.Text, 2) = vbCrLf Then
            TextBox1.Text = Strings.Right(TextBox1.Text, Len(TextBox1.Text) - 2)
        End If
        If Strings.Right(TextBox1.Text, 2) = vbCrLf Then
            TextBox1.Text = Strings.Left(TextBox1.Text, Len(TextBox1.Text) - 2)
        End If
        notNow = 0
        updateStatus()
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Replaces the selection, or inserts at the caret, with a marker line framed by CrLfs. It
    ''' takes the same undo snapshot as the cleanup handlers.
    ''' </summary>
    Private Sub InsertPageBreakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertPageBreakToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If
        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength
        If Form2.Lang.Text = "1" Then
            TextBox1.SelectedText = vbCrLf + "[Seitenumbruch]" + vbCrLf
        Else
            TextBox1.SelectedText = vbCrLf + "[Page Break]" + vbCrLf
        End If
        updateStatus()
        notNow = 0
        ' The registry value defaults to 0, so the note shows on first use. Saving 1 afterwards
        ' keeps it from showing again.
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Page_Break_Note", 0) = 0 Then
            If Form2.Lang.Text = "1" Then
                MsgBox("Mit dieser Funktion eingefügte Seitenumbrüche können nur mit dieser Anwendung genutzt werden.", vbInformation, "Seitenumbruch einfügen")
            Else
                MsgBox("Page breaks inserted with this function can only be used with this application.", vbInformation, "Insert Page Break")
            End If
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Page_Break_Note", 1)
        End If
    End Sub

    ''' <summary>
    ''' Shrinks every run of three or more CrLfs to two, which leaves at most one empty line between
    ''' lines of text.
    ''' </summary>
    Private Sub RemoveEmptyLinesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveEmptyLinesToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If
        Dim strLen As Integer
        Dim result As Object
        If TextBox1.SelectionLength > 0 And TextBox1.SelectionLength < Len(TextBox1.Text) Then
            If Form2.Lang.Text = "1" Then
                result = MsgBox("Diese Änderung wird auf den gesamten Text angewendet. Möchten Sie fortfahren?", vbYesNo + vbQuestion, "Mehrfache Leerzeilen entfernen")
            Else
                result = MsgBox("This change will be applied to the complete text. Do you want to continue?", vbYesNo + vbQuestion, "Remove Multiple Empty Lines")
            End If
            If result = vbNo Then
                Exit Sub
            End If
        End If
        Cursor = Cursors.WaitCursor
        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength
        strLen = Len(TextBox1.Text)
        For i = 1 To &H1000
            ' A run of four CrLfs becomes three after one pass and two after the next. The pass
            ' after that changes nothing, which ends the loop.
            TextBox1.Text = TextBox1.Text.Replace(vbCrLf + vbCrLf + vbCrLf, vbCrLf + vbCrLf)
            If strLen = Len(TextBox1.Text) Then
                Exit For
            End If
            strLen = Len(TextBox1.Text)
        Next
        ' A text that starts or ends with two CrLfs loses one of them, which cuts an empty edge
        ' line down to a single break.
        If Strings.Left(TextBox1.Text, 4) = vbCrLf + vbCrLf Then
            TextBox1.Text = Strings.Right(TextBox1.Text, Len(TextBox1.Text) - 2)
        End If
        If Strings.Right(TextBox1.Text, 4) = vbCrLf + vbCrLf Then
            TextBox1.Text = Strings.Left(TextBox1.Text, Len(TextBox1.Text) - 2)
        End If
        notNow = 0
        updateStatus()
        Cursor = Cursors.Arrow
    End Sub

    Private Sub RemoveAllLineBreaksToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveAllLineBreaksToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If
        Dim result As Object
        If TextBox1.SelectionLength > 0 And TextBox1.SelectionLength < Len(TextBox1.Text) Then
            If Form2.Lang.Text = "1" Then
                result = MsgBox("Diese Änderung wird auf den gesamten Text angewendet. Möchten Sie fortfahren?", vbYesNo + vbQuestion, "Alle Zeilenumbrüche entfernen")
            Else
                result = MsgBox("This change will be applied to the complete text. Do you want to continue?", vbYesNo + vbQuestion, "Remove All Line Breaks")
            End If
            If result = vbNo Then
                Exit Sub
            End If
        End If
        If Form2.Lang.Text = "1" Then
            ' Yes joins lines with a space and No joins them with nothing.
            result = MsgBox("Möchten Sie überall dort, wo sich zuvor ein Zeilenumbruch befand, ein Leerzeichen einfügen? So vermeiden Sie, dass separate Worte aneinanderkleben.", vbQuestion + vbYesNoCancel, "Alle Zeilenumbrüche entfernen")
        Else
            result = MsgBox("Do you want to insert a space wherever there was a line break before? This will avoid separate words sticking together.", vbQuestion + vbYesNoCancel, "Remove All Line Breaks")
        End If
        ' Cancel returns before the undo snapshot. Yes and No both go on to the replacement.
        If result = vbCancel Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength
        If result = vbYes Then
            TextBox1.Text = TextBox1.Text.Replace(vbCrLf, " ")
        Else
            TextBox1.Text = TextBox1.Text.Replace(vbCrLf, Nothing)
        End If
        notNow = 0
        updateStatus()
        Cursor = Cursors.Arrow
    End Sub

    Private Sub ReadmeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReadmeToolStripMenuItem.Click
        On Error Resume Next
        ' Returns when the help file is already open. Either pane counts, judged by its dialog
        ' path together with its file label. fileLabel2 is compared by prefix, and 8 and 9 are the
        ' lengths of "Help.txt" and "Hilfe.txt".
        If (OpenFileDialog1.FileName = My.Application.Info.DirectoryPath & "\Help.txt" And fileLabel.Text = "Help.txt") Or (OpenFileDialog1.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" And fileLabel.Text = "Hilfe.txt") Then Exit Sub
        If (OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Help.txt" And Strings.Left(fileLabel2.Text, 8) = "Help.txt") Or (OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" And Strings.Left(fileLabel2.Text, 9) = "Hilfe.txt") Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' While the second pane is visible, its selection is saved into last2nd_SelStart and
        ' last2nd_SelLength before open2nd replaces its content.
        If ShowSecondFileToolStripMenuItem.Checked = True Then
            last2nd_SelStart = TextBox2.SelectionStart
            last2nd_SelLength = TextBox2.SelectionLength
        End If
        If Form2.Lang.Text = "1" Then
            OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt"
        Else
            OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Help.txt"
        End If
        ' open2nd loads whichever help path OpenFileDialog2.FileName now holds into the second
        ' pane.
        open2nd()
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Selects the word around the caret in TextBox2 when Form2.FocusOn holds "1", and otherwise in
    ''' TextBox1. Both branches follow the same two scans.
    ''' </summary>
    Private Sub SelectThisWordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectThisWordToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then
            Cursor = Cursors.WaitCursor
            ' lastCheck is the start time in milliseconds from a fixed date. Once more than 5000
            ' ms have passed, the scans jump to the error message instead of finishing.
            Dim t1 = DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)
            Dim lastCheck As Double = t1.TotalMilliseconds
            Dim char1, char2 As String
            ' Scans back: at step i, char1 is the character just before 0-based offset i. In "ab
            ' cd" with the caret at 4, i = 4 sees "c" and i = 3 sees the space, so the word starts
            ' at 3. Only vbLf is tested, because in a CrLf pair it sits directly before the next
            ' line.
            For i = TextBox2.SelectionStart To 1 Step -1
                char1 = Strings.Right(Strings.Left(TextBox2.Text, i), 1)
                If char1 = " " Or char1 = vbLf Or char1 = vbTab Then
                    TextBox2.SelectionStart = i
                    GoTo 10
                ElseIf lastCheck + 5000 < (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds Then
                    GoTo 90
                End If
            Next
            ' No separator was found before the caret, so the word starts at the beginning of the
            ' text.
            TextBox2.SelectionStart = 0
10:
            ' char1 is the character at index i, and char2 is that character plus the next one.
            ' The selection stops before a blank, a line break, or a punctuation mark followed by a
            ' space. For "Hi, you" with the caret at 1, the start is 0, the scan stops at i = 2,
            ' and "Hi" is selected.
            For i = TextBox2.SelectionStart To Len(TextBox2.Text) Step 1
                char1 = Strings.Right(Strings.Left(TextBox2.Text, i + 1), 1)
                char2 = Strings.Right(Strings.Left(TextBox2.Text, i + 2), 2)
                If char2 = ". " Or char2 = ": " Or char2 = "! " Or char2 = "? " _
                Or char2 = "; " Or char2 = ", " _
                Or char1 = " " Or char1 = vbCr Or char1 = vbLf Or char1 = vbTab Then
                    TextBox2.SelectionLength = i - TextBox2.SelectionStart
                    GoTo 20
                End If
            Next
            ' Reaching this point means no separator was found up to the end of the text. For "ab
            ' cd" starting at 3, the length becomes 5 - 3 = 2, which selects "cd". If the time
            ' limit has been passed, the error is shown instead.
            If lastCheck + 5000 < (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds Then
                GoTo 90
            Else
                TextBox2.SelectionLength = Len(TextBox2.Text) - TextBox2.SelectionStart
            End If
20:
            Cursor = Cursors.Arrow
            Exit Sub
90:
            Cursor = Cursors.Arrow
            If Form2.Lang.Text = "1" Then
                MsgBox("Ein Fehler trat auf.", vbCritical, "Fehler")
            Else
                MsgBox("An error occurred.", vbCritical, "Error")
            End If
        Else
            ' The TextBox1 branch repeats the TextBox2 logic step for step, with its own labels.
            Cursor = Cursors.WaitCursor
            Dim t1 = DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)
            Dim lastCheck As Double = t1.TotalMilliseconds
            Dim char1, char2 As String
            For i = TextBox1.SelectionStart To 1 Step -1
                char1 = Strings.Right(Strings.Left(TextBox1.Text, i), 1)
                If char1 = " " Or char1 = vbLf Or char1 = vbTab Then
                    TextBox1.SelectionStart = i
                    GoTo 15
                ElseIf lastCheck + 5000 < (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds Then
                    GoTo 95
                End If
            Next
            TextBox1.SelectionStart = 0
15:
            For i = TextBox1.SelectionStart To Len(TextBox1.Text) Step 1
                char1 = Strings.Right(Strings.Left(TextBox1.Text, i + 1), 1)
                char2 = Strings.Right(Strings.Left(TextBox1.Text, i + 2), 2)
                If char2 = ". " Or char2 = ": " Or char2 = "! " Or char2 = "? " _
                Or char2 = "; " Or char2 = ", " _
                Or char1 = " " Or char1 = vbCr Or char1 = vbLf Or char1 = vbTab Then
                    TextBox1.SelectionLength = i - TextBox1.SelectionStart
                    GoTo 25
                End If
            Next
            If lastCheck + 5000 < (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds Then
                GoTo 95
            Else
                TextBox1.SelectionLength = Len(TextBox1.Text) - TextBox1.SelectionStart
            End If
25:
            Cursor = Cursors.Arrow
            Exit Sub
95:
            Cursor = Cursors.Arrow
            If Form2.Lang.Text = "1" Then
                MsgBox("Ein Fehler trat auf.", vbCritical, "Fehler")
            Else
                MsgBox("An error occurred.", vbCritical, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the line holding the caret, from just after the previous vbLf through the next vbLf,
    ''' which includes the line's own CrLf.
    ''' </summary>
    Private Sub SelectThisParagraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectThisParagraphToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then
            Cursor = Cursors.WaitCursor
            Dim t As Integer = 0
            ' InStrRev searches back from the 1-based position SelectionStart and returns the
            ' 1-based position of the vbLf. That number is also the 0-based offset just after it.
            ' In "ab\r\ncd" with the caret at 5, t = 4, so the selection starts at "c".
            t = InStrRev(TextBox2.Text, vbLf, TextBox2.SelectionStart)
            If t > 0 Then
                TextBox2.SelectionStart = t
            Else
                TextBox2.SelectionStart = 0
            End If
10:
            t = 0
            ' InStr starts at the 1-based position just after the new start. When a vbLf is found
            ' at t, the length t - start includes it. From start 0 in "ab\r\ncd", t = 4, which
            ' selects "ab\r\n". With no vbLf left, the selection runs to the end, "cd".
            t = InStr(TextBox2.SelectionStart + 1, TextBox2.Text, vbLf)
            If t > 0 Then
                TextBox2.SelectionLength = t - TextBox2.SelectionStart
            Else
                TextBox2.SelectionLength = Len(TextBox2.Text) - TextBox2.SelectionStart
            End If
20:
            Cursor = Cursors.Arrow
        Else
            ' The TextBox1 branch uses the same two searches as the TextBox2 branch.
            Cursor = Cursors.WaitCursor
            Dim t As Integer = 0
            t = InStrRev(TextBox1.Text, vbLf, TextBox1.SelectionStart)
            If t > 0 Then
                TextBox1.SelectionStart = t
            Else
                TextBox1.SelectionStart = 0
            End If
15:
            t = 0
            t = InStr(TextBox1.SelectionStart + 1, TextBox1.Text, vbLf)
            If t > 0 Then
                TextBox1.SelectionLength = t - TextBox1.SelectionStart
            Else
                TextBox1.SelectionLength = Len(TextBox1.Text) - TextBox1.SelectionStart
            End If
25:
            Cursor = Cursors.Arrow
        End If
    End Sub

End Class
