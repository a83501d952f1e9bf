' Menu and keyboard handlers for the main editing form: sorting, font size steps, find next,
' whole-line deletion, bullet points, special characters, first-letter capitals, space collapsing
' and opening companion pages. Hidden text boxes on Form2 serve as shared flags: FocusOn "1"
' blocks editing with a beep, Lang "1" selects the German prompts, and lastTerm1 and LastCase hold
' the last search. Before changing text, the editing handlers copy the text and selection into
' Form2.coUndo, coUndoSelStart and coUndoSelLength and hold notNow at 1, then call updateStatus.
' Font size is kept with GetSetting and SaveSetting and applied by setFont.
Imports System.IO
Imports Microsoft.Win32
Imports System.Runtime.InteropServices.WindowsRuntime

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' The prompt appears only for a partial selection, because sorting covers the whole text. With
    ''' nothing selected, or with a selection as long as the text (for example 100 of 100
    ''' characters), the dialog opens directly. Form13 is prepared with initForm before it is shown
    ''' modally.
    ''' </summary>
    Private Sub SortToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SortToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then Beep() : Exit Sub
        If TextBox1.SelectionLength > 0 And TextBox1.SelectionLength < Len(TextBox1.Text) Then
            If Form2.Lang.Text = "1" Then
                If MsgBox("Diese Änderung wird auf den gesamten Text angewendet. Möchten Sie fortfahren?", vbQuestion + vbYesNo, "Sortieren") = MsgBoxResult.No Then Exit Sub
            Else
                If MsgBox("This change will be applied to the complete text. Do you want to continue?", vbQuestion + vbYesNo, "Sort") = MsgBoxResult.No Then Exit Sub
            End If
        End If
        Form13.initForm()
        Form13.ShowDialog()
    End Sub

    ''' <summary>
    ''' Steps the stored size down one notch, 16 to 14 to 12 to 10. At 10, or at any value outside
    ''' these steps, nothing is saved and setFont is not called. With no stored value the default of
    ''' 12 applies, so the first step goes to 10.
    ''' </summary>
    Private Sub SchriftVerkleinernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchriftVerkleinernToolStripMenuItem.Click
        On Error Resume Next
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 12) = 16 Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 14)
            setFont()
        ElseIf GetSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 12) = 14 Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 12)
            setFont()
        ElseIf GetSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 12) = 12 Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 10)
            setFont()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the step down: 10 to 12 to 14 to 16. Nothing changes at 16 or at an unlisted
    ''' value.
    ''' </summary>
    Private Sub SchriftVergrößernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchriftVergrößernToolStripMenuItem.Click
        On Error Resume Next
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 12) = 10 Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 12)
            setFont()
        ElseIf GetSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 12) = 12 Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 14)
            setFont()
        ElseIf GetSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 12) = 14 Then
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 16)
            setFont()
        End If

    End Sub

    Private Sub ViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Greys out the menu item that would leave the range 10 to 16. A stored size outside the four
    ''' steps leaves both items enabled, but neither click handler then changes anything.
    ''' </summary>
    Private Sub ViewToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles ViewToolStripMenuItem.DropDownOpening
        On Error Resume Next
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 12) = 10 Then
            SchriftVerkleinernToolStripMenuItem.Enabled = False
        Else
            SchriftVerkleinernToolStripMenuItem.Enabled = True
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Font_Size", 12) = 16 Then
            SchriftVergrößernToolStripMenuItem.Enabled = False
        Else
            SchriftVergrößernToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The flag is tested before it is set, so the Ctrl key-down itself never changes the font.
    ''' Once ctrlPressed is 1, the numeric-pad plus and minus keys run the same handlers as the menu
    ''' items.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        On Error Resume Next
        If ctrlPressed = 1 Then
            If e.KeyCode = Keys.Add Then SchriftVergrößernToolStripMenuItem_Click(Me, e)
            If e.KeyCode = Keys.Subtract Then SchriftVerkleinernToolStripMenuItem_Click(Me, e)
        End If
        If e.KeyCode = Keys.ControlKey Then ctrlPressed = 1
    End Sub

    Private Sub FindNextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindNextToolStripMenuItem.Click
        On Error Resume Next

        Dim pos1 As Integer
        ' With no stored term, or while FocusOn is set, the full Find command runs instead.
        If Form2.lastTerm1.Text = "" Then FindToolStripMenuItem_Click(Me, e) : Exit Sub
        If Form2.FocusOn.Text = "1" Then FindToolStripMenuItem_Click(Me, e) : Exit Sub
        ' A caret at index 0 with nothing selected leaves pos1 at 0, which selects the
        ' search-from-start branch below.
        If TextBox1.SelectionStart + TextBox1.SelectionLength = 0 Then
            GoTo 10
        Else
            ' InStr is 1-based, so SelectionStart + 1 is the current selection start. The extra 1
            ' starts one character later, so the current match is skipped. A selection at index 10
            ' searches from position 12, which is index 11. With nothing selected, the search
            ' starts at the caret.
            pos1 = TextBox1.SelectionStart + 1 + Math.Sign(TextBox1.SelectionLength)
        End If

10:
        Dim i
        i = 0
        If pos1 = 0 Then
            If Form2.LastCase.Text = "1" Then
                ' Four spaces are prepended so a match at the very first character still yields a
                ' position, offset by 4. A match at index 0 returns 5, and 5 - 5 gives
                ' SelectionStart 0. The search starts at 5, so a term that begins with a blank is
                ' not matched in the spaces.
                i = InStr(5, "    " & TextBox1.Text, Form2.lastTerm1.Text, CompareMethod.Binary)
            Else
                ' Case-insensitive search lowers both strings and still uses binary comparison, so
                ' positions match the original text.
                i = InStr(5, "    " & LCase(TextBox1.Text), LCase(Form2.lastTerm1.Text), CompareMethod.Binary)
            End If
            If i = 0 Then GoTo 1
            TextBox1.SelectionStart = i - 5
            TextBox1.SelectionLength = Len(Form2.lastTerm1.Text)
        Else
            If Form2.LastCase.Text = "1" Then
                i = InStr(pos1, TextBox1.Text, Form2.lastTerm1.Text, CompareMethod.Binary)
            Else
                i = InStr(pos1, LCase(TextBox1.Text), LCase(Form2.lastTerm1.Text), CompareMethod.Binary)
            End If
            If i = 0 Then GoTo 1
            If i = 0 Then GoTo 1
            ' The caret is collapsed at the match and Timer1_Tick runs with pending messages
            ' processed before the match is selected. The search-from-start branch skips this
            ' step.
            TextBox1.SelectionStart = i - 1
            TextBox1.SelectionLength = 0
            Timer1_Tick(Me, e)
            Application.DoEvents()
            TextBox1.SelectionStart = i - 1
            TextBox1.SelectionLength = Len(Form2.lastTerm1.Text)
            updateStatus()
        End If
1:
        ' i = 0 means no match. Yes resets the caret to 0 and calls this handler again, which then
        ' takes the search-from-start branch. Each further Yes repeats that, so the question comes
        ' back until a match is found or the user answers No.
        If i = 0 Then
            If Form2.Lang.Text = "1" Then
                If MsgBox("Das Dokumentenende ist erreicht. Möchten Sie am Anfang des Dokuments fortfahren?", vbQuestion + vbYesNo, "Suchen") = MsgBoxResult.Yes Then
                    TextBox1.SelectionStart = 0
                    TextBox1.SelectionLength = 0
                    pos1 = 0
                    TextBox1.ScrollToCaret()
                    FindNextToolStripMenuItem_Click(Me, e)
                End If
            Else
                If MsgBox("The end of the document has been reached. Do you want to continue from the beginning of the document?", vbQuestion + vbYesNo, "Find") = MsgBoxResult.Yes Then
                    TextBox1.SelectionStart = 0
                    TextBox1.SelectionLength = 0
                    pos1 = 0
                    TextBox1.ScrollToCaret()
                    FindNextToolStripMenuItem_Click(Me, e)
                End If
            End If
        End If
        updateStatus()
    End Sub

    ''' <summary>
    ''' Deletes every line touched by the selection, or the caret's line, by selecting those whole
    ''' lines and running Cut.
    ''' </summary>
    Private Sub StrgYToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StrgYToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then Beep() : Exit Sub
        If TextBox1.Text = "" Then Exit Sub
        Dim pos2, line1, line2, pos1, oldSS, fl
        Dim i As Integer
        Dim oldLen
        pos2 = TextBox1.SelectionStart
        line1 = TextBox1.GetLineFromCharIndex(TextBox1.SelectionStart)
        i = TextBox1.SelectionStart + TextBox1.SelectionLength
        ' The last line is that of the last selected character, so a selection that ends at the
        ' start of a line leaves that line alone.
        If i > TextBox1.SelectionStart Then i = i - 1
        line2 = TextBox1.GetLineFromCharIndex(i)
        oldSS = TextBox1.SelectionLength
        oldLen = Len(TextBox1.Text)

        ' Scans forward from index 0 to the first character that lies on line1, which is where
        ' that line starts. fl keeps this index.
        For pos1 = 0 To Len(TextBox1.Text)
            If TextBox1.GetLineFromCharIndex(pos1) = line1 Then
                TextBox1.SelectionStart = pos1
                fl = pos1
                Exit For
            End If
        Next

        ' pos1 stops at the first index on a line after line2, so the selection covers whole lines
        ' plus the break that ends the last one. For example, in "ab" CR LF "cd" with the caret at
        ' 1: fl = 0 and pos1 = 4, so "ab" and its CR LF are cut. When line2 is the last line, the
        ' loop runs out and pos1 ends one past the text length.
        For pos1 = TextBox1.SelectionStart To Len(TextBox1.Text)
            If TextBox1.GetLineFromCharIndex(pos1) > line2 Then
                TextBox1.SelectionLength = pos1 - fl
                Exit For
            End If
        Next


        TextBox1.SelectionLength = pos1 - fl
        CutToolStripMenuItem_Click(Me, e)
        ' An unchanged length means nothing was cut, so the user's original caret and selection
        ' are restored.
        If Len(TextBox1.Text) = oldLen Then
            TextBox1.SelectionStart = pos2
            TextBox1.SelectionLength = oldSS
        End If

        updateStatus()
    End Sub


    Private Sub OperationCenterFileManagerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OperationCenterFileManagerToolStripMenuItem.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        ' A file named _is_ws beside the executable selects the store product page. Without it, a
        ' web page is opened in the German or English variant, depending on Lang.
        If File.Exists(My.Application.Info.DirectoryPath & "\_is_ws") = False Then
            If Form2.Lang.Text = "1" Then
                Shell("explorer.exe " & Chr(34) & "https://www.textsuite.example/operationcenter/" & Chr(34), vbNormalFocus)
            Else
                Shell("explorer.exe " & Chr(34) & "https://www.textsuite.example/operationcenter/en.php" & Chr(34), vbNormalFocus)
            End If
        Else
            Shell("explorer.exe " & Chr(34) & "ms-windows-store://pdp/?productid=OPERATION_CENTER_PRODUCT_ID" & Chr(34), vbNormalFocus)
        End If

        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub WriteaDocumentWordProcessorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WriteaDocumentWordProcessorToolStripMenuItem.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        ' Same choice as the handler above: a store page when the _is_ws file exists, otherwise a
        ' web page by language.
        If File.Exists(My.Application.Info.DirectoryPath & "\_is_ws") = False Then
            If Form2.Lang.Text = "1" Then
                Shell("explorer.exe " & Chr(34) & "https://www.textsuite.example/write-a-document/" & Chr(34), vbNormalFocus)
            Else
                Shell("explorer.exe " & Chr(34) & "https://www.textsuite.example/write-a-document/en.php" & Chr(34), vbNormalFocus)
            End If
        Else
            Shell("explorer.exe " & Chr(34) & "ms-windows-store://pdp/?productid=WRITE_A_DOCUMENT_PRODUCT_ID" & Chr(34), vbNormalFocus)
        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub EditToolStripMenuItem_DropDownClosed(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.DropDownClosed
        On Error Resume Next
        ' Turning the timer off and on restarts its interval, so each closing of the menu starts a
        ' fresh count.
        Timer5.Enabled = False
        Timer5.Enabled = True
    End Sub

    Private Sub Timer5_Tick(sender As Object, e As EventArgs) Handles Timer5.Tick
        On Error Resume Next
        ' The tick only stops the timer, so Timer5 stays enabled for exactly one interval after
        ' the Edit menu last closed.
        Timer5.Enabled = False
    End Sub

    Private Sub InsertBulletPointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertBulletPointToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then Beep() : Exit Sub
        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength

        If TextBox1.SelectionLength > 0 Then
            If TextBox1.GetLineFromCharIndex(TextBox1.SelectionStart) = TextBox1.GetLineFromCharIndex(TextBox1.SelectionStart + TextBox1.SelectionLength) Then
            Else
                TextBox1.SelectionStart = TextBox1.SelectionStart + 1
                TextBox1.SelectionLength = TextBox1.SelectionLength - 1
            End If
            ' If the last selected character is a line feed, the selection drops it, so the line
            ' after the selection gets no bullet.
            If Asc(Strings.Right(Strings.Left(TextBox1.Text, TextBox1.SelectionStart + TextBox1.SelectionLength), 1)) = 10 Then TextBox1.SelectionLength = TextBox1.SelectionLength - 1
            Dim startCP, lenCP As Integer
            startCP = TextBox1.SelectionStart
            lenCP = TextBox1.SelectionLength
            ' When the selection starts at a line start, startCP moves one character ahead. Then,
            ' after that first line gets its bullet, the caret (line start + 2) is not beyond
            ' startCP + 1, and the loop ends instead of also bulleting the line above.
            If startCP = TextBox1.GetFirstCharIndexOfCurrentLine Then
                startCP = startCP + 1
                lenCP = lenCP - 1
            End If
            ' Processing starts at the end of the range and moves upward, so each inserted bullet
            ' shifts only text that has already been handled.
            TextBox1.SelectionStart = startCP + lenCP

5:
            Dim pos0
            pos0 = 0
            ' InStrRev gives the 1-based position of the line feed, which equals the 0-based index
            ' of the first character after it. The caret therefore lands at the start of the line,
            ' and 0 means the first line.
            pos0 = InStrRev(TextBox1.Text, vbLf, TextBox1.SelectionStart)
            If pos0 > 0 Then TextBox1.SelectionStart = pos0 Else TextBox1.SelectionStart = 0
10:
            TextBox1.SelectionLength = 0
            ' Left(Text, pos0 + 2) ends with the first two characters of the line, so a line that
            ' already starts with a bullet is left as it is.
            If Strings.Right(Strings.Left(TextBox1.Text, pos0 + 2), 2) = "• " Then
            Else
                TextBox1.SelectedText = "• "
            End If

            ' After an insertion the caret is two past the line start. Stepping back 3 puts it on
            ' the preceding line feed, which InStrRev excludes because it searches only before the
            ' start position. The next pass therefore finds the line above.
            If TextBox1.SelectionStart > startCP + 1 Then
                TextBox1.SelectionStart = TextBox1.SelectionStart - 3
                GoTo 5
            End If
        Else

            Dim pos0 As Integer
            pos0 = 0
            ' With nothing selected, only the caret's line gets a bullet, found the same way as
            ' above.
            pos0 = InStrRev(TextBox1.Text, vbLf, TextBox1.SelectionStart)
            If pos0 > 0 Then TextBox1.SelectionStart = pos0 Else TextBox1.SelectionStart = 0
20:         TextBox1.SelectionLength = 0
            If Strings.Right(Strings.Left(TextBox1.Text, pos0 + 2), 2) = "• " Then
            Else
                TextBox1.SelectedText = "• "
            End If
        End If
        updateStatus()
        notNow = 0
    End Sub

    Private Sub controlPanel_Click(sender As Object, e As EventArgs) Handles controlPanel.Click
        On Error Resume Next
        Resizing()
    End Sub

    Private Sub Timer6_Tick(sender As Object, e As EventArgs) Handles Timer6.Tick
        On Error Resume Next


        ' The screen size is compared as a "WxH" string, so Resizing runs only when the resolution
        ' differs from the last one seen.
        If oldRes = My.Computer.Screen.Bounds.Width.ToString & "x" & My.Computer.Screen.Bounds.Height.ToString Then Exit Sub
        oldRes = My.Computer.Screen.Bounds.Width.ToString & "x" & My.Computer.Screen.Bounds.Height.ToString

        Resizing()

    End Sub

    Private Sub InsertSpecialCharacterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertSpecialCharacterToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then Beep() : Exit Sub
        Dim length1, startpos, selectionlength As Integer
        length1 = Len(TextBox1.Text)
        startpos = TextBox1.SelectionStart
        selectionlength = TextBox1.SelectionLength
        Form15.ShowDialog()
        ' Equal length means nothing was inserted, so the old selection returns. Otherwise the
        ' caret goes after the inserted text. For example, a selection at 5 of length 3 replaced
        ' by 1 character changes the length by -2, which gives 5 + 3 - 2 = 6.
        If length1 = Len(TextBox1.Text) Then
            TextBox1.SelectionStart = startpos
            TextBox1.SelectionLength = selectionlength
        Else
            TextBox1.SelectionStart = startpos + selectionlength + (Len(TextBox1.Text) - length1)
            TextBox1.SelectionLength = 0
        End If
        ' The focus comes back to the text later and restores the selection that setPos keeps.
        setPos()
    End Sub

    ''' <summary>
    ''' Replaces the selection with s as one undoable edit and sets changes to 1.
    ''' </summary>
    Sub insertSCNow(s As String)
        On Error Resume Next
        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength
        TextBox1.SelectedText = s
        changes = 1
        updateStatus()
        notNow = 0
    End Sub

    Private Sub ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem.Click
        On Error Resume Next

        If Form2.FocusOn.Text = "1" Then Beep() : Exit Sub
        ' With no selection the change covers the whole text, so the user must confirm first.
        If TextBox1.SelectionLength = 0 Then
            If Form2.Lang.Text = "1" Then
                If MsgBox("Möchten Sie diese Änderung auf den gesamten Text anwenden?", vbQuestion + vbYesNo, "Den Ersten Buchstaben großschreiben") = MsgBoxResult.No Then Exit Sub
            Else
                If MsgBox("Do you want to apply this change to the complete text?", vbQuestion + vbYesNo, "Convert First Letter to Upper Case") = MsgBoxResult.No Then Exit Sub
            End If
        End If
        Me.Cursor = Cursors.WaitCursor

        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength

        Dim startCP, lenCP, selAll, beginCP, lenWP As Integer
        startCP = TextBox1.SelectionStart
        lenCP = TextBox1.SelectionLength
        selAll = 0
        If TextBox1.SelectionLength = 0 Then
            TextBox1.SelectAll()
            selAll = 1
        End If
        ' The text to convert goes to Form2.workCopy. Form14 is then shown modally in mode 1 with
        ' its Timer1 running, and the result is read back from workCopy.
        Form2.workCopy.Text = TextBox1.SelectedText
        beginCP = TextBox1.SelectionStart
        lenWP = TextBox1.SelectionLength

        Form14.setMode(1)
        Form14.Timer1.Enabled = True
        Form14.ShowDialog()
        TextBox1.SelectionStart = beginCP
        TextBox1.SelectionLength = lenWP
        Dim mUndoLater As Integer
        mUndoLater = 0
        ' If no changes were pending and the text came back identical, changes is reset to 0 at
        ' the end, so an unchanged text is not marked as modified.
        If changes = 0 And TextBox1.SelectedText = Form2.workCopy.Text Then mUndoLater = 1
        ' Both branches replace the selected range with the work copy. Afterwards workCopy is
        ' emptied.
        If Asc(Strings.Right(Form2.workCopy.Text, 1)) = 10 Then
            TextBox1.SelectedText = Form2.workCopy.Text
        Else
            Form2.workCopy.SelectAll()
            TextBox1.SelectedText = Form2.workCopy.Text
            TextBox1.SelectionStart = startCP
            TextBox1.SelectionLength = lenCP
            Form2.workCopy.Clear()
        End If
        TextBox1.SelectionStart = startCP
        TextBox1.SelectionLength = lenCP
        Form2.workCopy.Text = ""
        ' After a select-all, the caret is collapsed at its old index, Timer1_Tick runs and
        ' messages are processed, and then the original caret position is set again.
        If selAll = 1 Then
            TextBox1.SelectionStart = startCP
            TextBox1.SelectionLength = 0
            Timer1_Tick(Me, e)
            Application.DoEvents()
            TextBox1.SelectionStart = startCP
            TextBox1.SelectionLength = lenCP
        End If
        If mUndoLater = 1 Then changes = 0
        notNow = 0
        updateStatus()
        Me.Cursor = Cursors.Arrow
        Exit Sub
    End Sub

    Private Sub RemoveMultipleSpaceCharactersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveMultipleSpaceCharactersToolStripMenuItem.Click
        On Error Resume Next

        If Form2.FocusOn.Text = "1" Then Beep() : Exit Sub
        ' The replacement always covers the whole text, so a partial selection prompts first.
        If TextBox1.SelectionLength > 0 And TextBox1.SelectionLength < Len(TextBox1.Text) Then
            If Form2.Lang.Text = "1" Then
                If MsgBox("Diese Änderung wird auf den gesamten Text angewendet. Möchten Sie fortfahren?", vbQuestion + vbYesNo, "Mehrfache Leerzeichen entfernen") = MsgBoxResult.No Then Exit Sub
            Else
                If MsgBox("This change will be applied to the complete text. Do you want to continue?", vbQuestion + vbYesNo, "Remove Multiple Space Characters") = MsgBoxResult.No Then Exit Sub
            End If
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim tlength As Integer
        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength
        tlength = Len(TextBox1.Text)
        ' Each pass replaces pairs of spaces and so roughly halves each run: 8 spaces become 4,
        ' then 2, then 1. The loop ends with the first pass that leaves the length unchanged, or
        ' after at most 4096 passes. Only the space character is affected, not tabs.
        For i As Integer = 1 To 4096
            TextBox1.Text = TextBox1.Text.Replace("  ", " ")
            If tlength = Len(TextBox1.Text) Then Exit For
            tlength = Len(TextBox1.Text)
        Next
        notNow = 0
        updateStatus()

        Me.Cursor = Cursors.Arrow
    End Sub


End Class
