' Adds editor commands to the main window. Most of them are menu handlers that rewrite the text in
' TextBox1: one appends a SHA-256 hash after the selection, one duplicates the selected lines, and
' one re-indents HTML-style and brace-style code. Other handlers open a web page, hide the
' reserved keyboard space, show a drawing dialog and open a file from a timer. The editing
' commands follow one pattern: they refuse with a beep while Form2.FocusOn.Text is "1", store the
' prior text in Form2.coUndo.Text and the selection in coUndoSelStart and coUndoSelLength for
' undo, and hold notNow at 1 during the change. Form2.Lang.Text = "1" selects German messages, and
' any other value selects English. Every event handler uses On Error Resume Next, so a failing
' statement is skipped rather than ending the handler.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Base disposal sits in Finally so that it runs even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.

    Private Sub SHA256ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SHA256ToolStripMenuItem.Click
        ' Under On Error Resume Next a failing hash or insert is skipped and the later lines still
        ' run, so the cursor and notNow are restored in any case.
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If

        ' Hashing needs a selection; with an empty one the handler only shows an error in the
        ' chosen language.
        If TextBox1.SelectionLength = 0 Then
            If Form2.Lang.Text = "1" Then
                MsgBox("Sie müssen zuerst Text markieren.",
                   MsgBoxStyle.Critical, "Hashwert erstellen")
            Else
                MsgBox("You must select text first.",
                   MsgBoxStyle.Critical, "Create Hash Value")
            End If
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor
        notNow = 1
        ' The undo snapshot is taken before TextBox1 changes, together with the selection, so undo
        ' can restore both.
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength

        Dim myHash = New System.Security.Cryptography.SHA256CryptoServiceProvider()
        ' The selected text is encoded as UTF-8 before hashing, so non-ASCII characters are hashed
        ' by their UTF-8 bytes.
        Dim myHashBuffer = System.Text.Encoding.UTF8.GetBytes(TextBox1.SelectedText)
        myHashBuffer = myHash.ComputeHash(myHashBuffer)
        myHash.Dispose()

        ' Each of the 32 hash bytes becomes two lowercase hex digits, which gives a 64-character
        ' string.
        Dim sb As New System.Text.StringBuilder()
        For Each b As Byte In myHashBuffer
            sb.Append(b.ToString("x2"))
        Next

        ' Collapsing the selection to its end makes the hash go in after the selected text instead
        ' of replacing it.
        TextBox1.SelectionStart = TextBox1.SelectionStart + TextBox1.SelectionLength
        TextBox1.SelectionLength = 0
        ' The padding spaces keep the label apart from its neighbours, so a selected "abc" is
        ' followed by " SHA256: " plus 64 hex digits and a space.
        TextBox1.SelectedText = " SHA256: " + sb.ToString() + " "

        notNow = 0
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub SELRINOToolsOnlineToolCollectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SELRINOToolsOnlineToolCollectionToolStripMenuItem.Click
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        ' The page language follows Form2.Lang.Text, and the address is passed to explorer.exe as
        ' one quoted argument.
        If Form2.Lang.Text = "1" Then
            Shell("explorer.exe ""https://tools.example/de/""", vbNormalFocus)
        Else
            Shell("explorer.exe ""https://tools.example/en/""", vbNormalFocus)
        End If

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub CloseToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem1.Click
        On Error Resume Next

        ' Reserve_Space is stored as "0" in the saved application settings, and the reserved panel
        ' is then hidden.
        SaveSetting("SELRINO Text File Editor gen1", "Settings", "Reserve_Space", "0")
        oskSpace.Visible = False
        ' Form1_Resize is called directly so the layout is recalculated for the room freed by the
        ' hidden panel.
        Form1_Resize(Me, e)

    End Sub

    Private Sub FullScreenToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles FullScreenToolStripMenuItem2.Click
        On Error Resume Next

        ' Forwards to the main full-screen handler so both menu items behave the same.
        FullScreenToolStripMenuItem_Click(Me, e)

    End Sub

    Private Sub Form1_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        On Error Resume Next

        ' The selection is recorded in lastSelStart and lastSelLength whenever the window loses
        ' activation.
        lastSelStart = TextBox1.SelectionStart
        lastSelLength = TextBox1.SelectionLength

    End Sub

    Private Sub DrawLinesTablesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DrawLinesTablesToolStripMenuItem.Click
        On Error Resume Next

        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If

        notNow = 1
        ' Closing Form19 first means ShowDialog is not called on a form that is already visible,
        ' which would throw.
        Form19.Close()
        Form19.ShowDialog()

        notNow = 0
    End Sub

    Private Sub Timer8_Tick(sender As Object, e As EventArgs) Handles Timer8.Tick
        On Error Resume Next

        ' Disabling the timer first makes the tick one-shot, so the open handler runs only once
        ' even though it waits on a dialog.
        Timer8.Enabled = False

        OpenToolStripMenuItem_Click(Me, e)


        ' If Dateiname still shows the untitled name in either language after the open handler,
        ' the window closes.
        If Dateiname.Text = "Untitled" Or Dateiname.Text = "Unbenannt" Then
            Close()
        End If
    End Sub


    Private Sub StrgDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StrgDToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If

        If TextBox1.Text = "" Then Exit Sub

        Dim startPos
        startPos = TextBox1.SelectionStart
        Dim startLine
        ' Whole lines are duplicated, from the line holding the selection start to the line of the
        ' last selected character.
        startLine = TextBox1.GetLineFromCharIndex(TextBox1.SelectionStart)
        Dim endPos As Integer
        endPos = TextBox1.SelectionStart + TextBox1.SelectionLength
        ' The last line is that of the last selected character, so a selection that ends at the
        ' start of a line leaves that line alone.
        If endPos > TextBox1.SelectionStart Then
            endPos = endPos - 1
        End If

        Dim endLine
        endLine = TextBox1.GetLineFromCharIndex(endPos)
        Dim selLength
        selLength = TextBox1.SelectionLength
        Dim textLength
        textLength = Len(TextBox1.Text)
        Dim coUndoText As String
        coUndoText = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength


        Dim i
        Dim begin
        Dim lineLength As Integer


        ' Scanning from index 0, the first character on startLine gives the line's start offset,
        ' kept in begin.
        For i = 0 To Len(TextBox1.Text)
            If TextBox1.GetLineFromCharIndex(i) = startLine Then
                TextBox1.SelectionStart = i
                begin = i
                Exit For
            End If
        Next i
        For i = TextBox1.SelectionStart To Len(TextBox1.Text)
            If TextBox1.GetLineFromCharIndex(i) > endLine Then
                TextBox1.SelectionLength = i - begin
                Exit For
            End If
        Next i

        ' If no later line exists, the loop runs out and i ends one past the text length, so the
        ' selection is set to cover the rest of the text.
        TextBox1.SelectionLength = i - begin

        Dim myTest As String
        myTest = TextBox1.SelectedText

        TextBox1.SelectionStart = TextBox1.SelectionStart + TextBox1.SelectionLength
        ' The copy goes right after the selected lines, and lineLength remembers where it starts
        ' so the caret lands there. In the example the copy starts at 6 and the text becomes
        ' "a\r\nb\r\nb\r\nc".
        lineLength = TextBox1.SelectionStart
        TextBox1.SelectionLength = 0
        ' A last line without a line break gets one before its copy.
        If Strings.Right(myTest, 1) <> vbLf Then myTest = vbCrLf & myTest : lineLength += 2
        TextBox1.SelectedText = myTest
        TextBox1.SelectionStart = lineLength
        TextBox1.SelectionLength = 0


        ' An unchanged length means nothing was inserted, so the original selection is put back.
        If Len(TextBox1.Text) = textLength Then
            TextBox1.SelectionStart = startPos
            TextBox1.SelectionLength = selLength
        End If

        updateStatus()

        ' The undo snapshot was captured before the change but is stored only here, after the
        ' insert.
        Form2.coUndo.Text = coUndoText


    End Sub


    Private Sub FormatCodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FormatCodeToolStripMenuItem.Click
        On Error Resume Next

        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If

        Dim codeXML = 0
        Dim codeJS = 0
        ' InStr with compare 0 searches binary and returns 0 when the character is absent; text
        ' with neither "<" nor "{" is not treated as code.
        codeXML = InStr(1, TextBox1.Text, "<", 0)
        codeJS = InStr(1, TextBox1.Text, "{", 0)

        If codeXML = 0 And codeJS = 0 Then
            If Form2.Lang.Text = "1" Then
                MsgBox("Es wurde kein Code erkannt.",
                      MsgBoxStyle.Critical, "Code formatieren")
            Else
                MsgBox("No code was recognized.",
                      MsgBoxStyle.Critical, "Format Code")
            End If
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        notNow = 1

        ' TextBox1 is written only at the very end, so cancelling the long-run prompt leaves the
        ' text unchanged.
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength
        Dim realText As String
        realText = TextBox1.Text


        ' String.Replace does not rescan its own output, so the loops repeat it. Here each pass
        ' turns the first 100 spaces after a line break into one, so a run loses up to 99 spaces
        ' per pass.
        For i = 1 To 10
            realText = realText.Replace(vbCrLf + "                                                                                                    ", vbCrLf + " ")
        Next i

        ' Each pass removes one more leading space, down to one, and one leading tab per line, so
        ' up to 100 of each are stripped before the lines are split.
        For i = 1 To 100
            realText = realText.Replace(vbCrLf + "  ", vbCrLf + " ")
            realText = realText.Replace(vbCrLf + vbTab, vbCrLf)
        Next i

        ' Every tag is put on a line of its own, and each "{" and "}" ends a line, with "}" also
        ' starting one; indentation is then decided only at line starts.
        realText = realText.Replace("<", vbCrLf + "<")
        realText = realText.Replace(">", ">" + vbCrLf)

        realText = realText.Replace("{", "{" + vbCrLf)
        realText = realText.Replace("}", vbCrLf + "}" + vbCrLf)
        ' Single leading and trailing spaces are removed one per pass. The next loop collapses the
        ' blank lines that the splits create, for example where ">" and "<" meet.
        For i = 1 To 1000
            realText = realText.Replace(vbCrLf + " ", vbCrLf)
            realText = realText.Replace(" " + vbCrLf, vbCrLf)
        Next i
        For i = 1 To 1000
            realText = realText.Replace(vbCrLf + vbCrLf, vbCrLf)
        Next i

        ' The final Left cuts the text at this CRLF again, with the marker and any tabs put before
        ' it. The CRLF ensures the last real line is followed by a break, so the loop below also
        ' indents it.
        realText = realText + vbCrLf + "#CODE_FORMAT_EOF#"
        Dim neue As Integer = 0
        Dim NextSTOP As Integer = 0
        Dim currentPos As Integer = 0
        Dim currentPos2 As Double
        Dim interpr
        Dim lastTab As String
        Dim x
        Dim lineStart As String


        ' currentPos2 holds the start time as milliseconds from a fixed UTC reference, and each
        ' line checks it to offer cancelling after 20 seconds.
        currentPos2 = (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds

nextX:

        '------------------------------------------------------

        If currentPos2 = -99 Then

        Else
            ' Progress is currentPos against the current length, so 5000 of 20000 characters shows
            ' 25 %. After OK is chosen, currentPos2 becomes -99 and the check is skipped for the
            ' rest of the run.
            If currentPos2 + 20000 < (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds Then
                If Form2.Lang.Text = "1" Then
                    x = MsgBox("Der Vorgang dauert länger als erwartet. Bisher sind " + Fix((currentPos / Len(realText)) * 100).ToString + " % abgeschlossen." + vbCrLf + vbCrLf + "Wählen Sie ""Ok"" um fortzufahren oder ""Abbrechen"" um abzubrechen.",
                            MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Code formatieren")
                Else
                    x = MsgBox("The process is taking longer than expected. " + Fix((currentPos / Len(realText)) * 100).ToString + " % are completed so far." + vbCrLf + vbCrLf + "Choose ""Ok"" to continue or ""Cancel"" to cancel.",
                            MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Format Code")
                End If

                If x = MsgBoxResult.Cancel Then
                    Me.Cursor = Cursors.Arrow
                    notNow = 0
                    Exit Sub
                End If
                currentPos2 = -99
            End If
        End If

nextI:

        interpr = 0
        ' interpr is the 1-based position of the CR of the next CRLF after currentPos. The line
        ' after it is the one indented in this pass, and the loop ends when no CRLF is left.
        interpr = InStr(currentPos + 1, realText, vbCrLf)
        If interpr > 0 Then

            NextSTOP = -99

            ' lineStart is the lower-cased first six characters of the following line: Left ends
            ' at interpr + 7 and Right takes six, skipping the CR and LF at interpr and interpr +
            ' 1. For "<TABLE border" this gives "<table".
            lineStart = LCase(Strings.Right(Strings.Left(realText, interpr + 7), 6))


            'HTML---------------------------------------------
            If Strings.Left(lineStart, 1) = "<" Then

                ' A closing tag lowers neue before the tabs are added, so it lines up with its
                ' opening tag, while an opening tag only sets NextSTOP, so the deeper level starts
                ' on the following line. For "<div><p>Hi</p></div>", "<div>" and "</div>" get no
                ' tab, "<p>" and "</p>" get one, and "Hi" gets two.
                Dim y1 = Strings.Left(lineStart, 2)
                Dim y2 = Strings.Left(lineStart, 3)
                Dim y3 = Strings.Left(lineStart, 4)
                Dim y4 = Strings.Left(lineStart, 5)
                Dim y5 = Strings.Left(lineStart, 6)

                ' y1 to y5 are the first two to six characters of the line, each tag is compared
                ' with one of them, and neue never drops below zero.
                If y1 = "</" Then

                    If y5 = "</scri" Then
                        If neue > 0 Then
                            neue = neue - 1
                        End If
                    End If

                    If y5 = "</tabl" Then
                        If neue > 0 Then
                            neue = neue - 1
                        End If
                    End If

                    If y4 = "</div" Then
                        If neue > 0 Then
                            neue = neue - 1
                        End If
                    End If

                    If y3 = "</ol" Then
                        If neue > 0 Then
                            neue = neue - 1
                        End If
                    End If
                    If y3 = "</ul" Then
                        If neue > 0 Then
                            neue = neue - 1
                        End If
                    End If

                    If y4 = "</li>" Then
                        If neue > 0 Then
                            neue = neue - 1
                        End If
                    End If

                    If y3 = "</tr" Then
                        If neue > 0 Then
                            neue = neue - 1
                        End If
                    End If

                    If y3 = "</td" Then
                        If neue > 0 Then
                            neue = neue - 1
                        End If
                    End If

                    If y3 = "</p>" Then
                        If neue > 0 Then
                            neue = neue - 1
                        End If
                    End If

                Else

                    If y5 = "<scrip" Then
                        NextSTOP = neue + 1
                    End If

                    If y5 = "<table" Then
                        NextSTOP = neue + 1
                    End If

                    If y3 = "<div" Then
                        NextSTOP = neue + 1
                    End If

                    If y2 = "<ol" Then
                        NextSTOP = neue + 1
                    End If

                    If y2 = "<ul" Then
                        NextSTOP = neue + 1
                    End If

                    If y3 = "<li>" Or y3 = "<li " Then
                        NextSTOP = neue + 1
                    End If

                    If y2 = "<tr" Then
                        NextSTOP = neue + 1
                    End If

                    If y2 = "<td" Then
                        NextSTOP = neue + 1
                    End If

                    If y2 = "<p>" Or y2 = "<p " Then
                        NextSTOP = neue + 1
                    End If

                End If
            Else

                'CSS---------------------------------------------


                If Strings.Left(lineStart, 1) = "}" Then
                    If neue > 0 Then
                        neue = neue - 1
                    End If
                End If
                ' The character before the CR is the last one of the previous line; since every
                ' "{" was followed by a break earlier, the lines after it get one more tab, while
                ' a leading "}" lowers the level for its own line.
                If Strings.Right(Strings.Left(realText, interpr - 1), 1) = "{" Then
                    neue = neue + 1
                End If


            End If

addTabs:
            '-------------------------------------------
            If neue > 0 Then
                ' The tabs are inserted at 0-based index interpr + 1, just after the LF, so neue =
                ' 2 puts two tabs before the line's text.
                lastTab = ""
                For tabCount As Integer = 1 To neue
                    lastTab = lastTab + vbTab
                Next tabCount
                realText = realText.Insert(interpr + 1, lastTab)
                currentPos = (interpr + Len(8 * neue))
            End If
            ' The next search starts after this LF; the inserted tabs hold no line break, so InStr
            ' passes over them to the next CRLF.
            currentPos = interpr + 1
            If NextSTOP = -99 Then
            Else
                ' A pending NextSTOP from an opening tag becomes the level for the following
                ' lines; -99 means none was set.
                neue = NextSTOP
            End If

            ' Jumping back to nextX repeats the time check before each line.
            GoTo nextX


        End If

        ' Lone LF or CR pairs become CRLF pairs, and one pass then shortens double CRLFs to single
        ' ones.
        realText = realText.Replace(vbLf + vbLf, vbCrLf + vbCrLf)
        realText = realText.Replace(vbCr + vbCr, vbCrLf + vbCrLf)
        realText = realText.Replace(vbCrLf + vbCrLf, vbCrLf)

        ' The loop reads each line that follows a CRLF, so a leading CRLF is dropped only now, after
        ' the first line has been read too.
        If Strings.Left(realText, 2) = vbCrLf Then
            realText = Strings.Right(realText, Len(realText) - 2)
        End If

        TextBox1.Text = Strings.Left(realText, InStrRev(realText, vbCrLf) - 1)
        notNow = 0
        Me.Cursor = Cursors.Arrow
        Exit Sub

    End Sub


End Class
