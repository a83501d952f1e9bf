' Handles the editor's properties dialog, context menu, bracket check, case conversion, date
' insertion and closing prompt, reading flags kept as text on Form2: Lang "1" selects German
' wording, and FocusOn "1" makes the properties dialog describe TextBox2 and OpenFileDialog2 while
' several editing commands beep instead of touching TextBox1. Case conversion and date insertion
' save TextBox1's prior text and selection in Form2.coUndo and the coUndoSel fields, raising
' notNow around their edits so TextBox1_TextChanged keeps that snapshot; any other edit clears it.
' TextChanged also sets changes, which FormClosing checks before offering to save. Each method
' runs under On Error Resume Next, so a failing statement is skipped and the rest still runs.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills Form3's labels with the name, folder, character count and line count of the text in
    ''' view, fitting name and folder to pathMeasure's width, then opens Form3 modally; everything
    ''' is set before ShowDialog because that call blocks until Form3 closes.
    ''' </summary>
    Private Sub PropertiesToolStripMenuItem_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles PropertiesToolStripMenuItem.Click


        On Error Resume Next '*****

        Dim Path As String = ""

        If Form2.FocusOn.Text = "1" Then

            ' Scans backwards for the last path separator, so Path keeps it at its end; a name with
            ' no separator, including an empty one, leaves Path empty.
            For i = Len(OpenFileDialog2.FileName) To 1 Step -1
                If Strings.Right(Strings.Left(OpenFileDialog2.FileName, i), 1) = IO.Path.DirectorySeparatorChar Then
                    Path = Strings.Left(OpenFileDialog2.FileName, i)
                    Exit For
                End If
            Next

            ' A file name with no separator shows a dash in place of the path.
            If Path = "" Then
                Path = "–"
            End If

            Dim fN As String
            If Form2.Lang.Text = "1" Then
                fN = Strings.Left(fileLabel2.Text, Len(fileLabel2.Text) - 11)
            Else
                fN = Strings.Left(fileLabel2.Text, Len(fileLabel2.Text) - 8)
            End If

            Dim pA As String = Path

            Form3.dnShortener.Text = fN
            Dim weitersuchen As Integer = 0

            ' Trims one character per pass until the measuring label dnShortener is no wider than
            ' pathMeasure; the loop can only end if dnShortener's Width follows its text, as it
            ' does when the label sizes itself to its content. weitersuchen records whether
            ' anything was cut.
            Do
                If Form3.dnShortener.Width > Form3.pathMeasure.Width Then
                    Form3.dnShortener.Text = Strings.Left(Form3.dnShortener.Text, Len(Form3.dnShortener.Text) - 1)
                    weitersuchen = 1
                Else
                    Exit Do
                End If
            Loop

            ' After a cut, two more characters are dropped and "..." is added, keeping the result
            ' near the fitted width: a fitted "LongFileNam" becomes "LongFileN...". A name that
            ' fits is shown unchanged.
            If weitersuchen = 1 Then
                fN = Strings.Left(Form3.dnShortener.Text, Len(Form3.dnShortener.Text) - 2) + "..."
            End If

            ' The same label is reused to fit the path, so its text is overwritten only after fN
            ' has been taken from it.
            Form3.dnShortener.Text = pA
            weitersuchen = 0

            Do
                If Form3.dnShortener.Width > Form3.pathMeasure.Width Then
                    Form3.dnShortener.Text = Strings.Left(Form3.dnShortener.Text, Len(Form3.dnShortener.Text) - 1)
                    weitersuchen = 1
                Else
                    Exit Do
                End If
            Loop

            If weitersuchen = 1 Then
                pA = Strings.Left(Form3.dnShortener.Text, Len(Form3.dnShortener.Text) - 2) + "..."
            End If

            If Form2.Lang.Text = "1" Then
                Form3.Text = "Eigenschaften"
                Form3.Label1.Text = "Dateiname" + ":" + vbCrLf + vbCrLf + "Pfad" + ":" + vbCrLf + vbCrLf + "Größe" + ":" + vbCr + "Zeilen:"
                ' Size is the character count of TextBox2 formatted with N0, which adds the
                ' current culture's group separators (12345 gives "12,345" under en-US); the line
                ' count is the zero-based line index of the end of the text plus one, so empty
                ' text still reports 1 line.
                Form3.Label2.Text = fN + vbCrLf + vbCrLf + pA + vbCrLf + vbCrLf + Len(TextBox2.Text).ToString("N0")
                Form3.Label2.Text = Form3.Label2.Text + " Bytes" + vbCrLf + (TextBox2.GetLineFromCharIndex(Len(TextBox2.Text)) + 1).ToString("N0")
            Else
                Form3.Label1.Text = "File name" + ":" + vbCrLf + vbCrLf + "Path" + ":" + vbCrLf + vbCrLf + "Size" + ":" + vbCrLf + "Lines" + ":"
                Form3.Label2.Text = fN + vbCrLf + vbCrLf + pA + vbCrLf + vbCrLf + Len(TextBox2.Text).ToString("N0")
                Form3.Label2.Text = Form3.Label2.Text + " bytes" + vbCrLf + (TextBox2.GetLineFromCharIndex(Len(TextBox2.Text)) + 1).ToString("N0")
            End If

            ' For an empty text, Label3 showing "0" takes LinkLabel1's place; otherwise LinkLabel1
            ' is shown and Label3 hidden.
            If Len(TextBox2.Text) = 0 Then
                Form3.LinkLabel1.Visible = False
                Form3.Label3.Text = "0"
                Form3.Label3.Visible = True
            Else
                Form3.LinkLabel1.Visible = True
                Form3.Label3.Visible = False
            End If

        Else

            ' Same steps as the branch above but for the main file: the path comes from
            ' SaveFileDialog1, the name from fileLabel without trimming, and the counts from
            ' TextBox1.
            For i = Len(SaveFileDialog1.FileName) To 1 Step -1
                If Strings.Right(Strings.Left(SaveFileDialog1.FileName, i), 1) = IO.Path.DirectorySeparatorChar Then
                    Path = Strings.Left(SaveFileDialog1.FileName, i)
                    Exit For
                End If
            Next

            If Path = "" Then
                Path = "–"
            End If

            Dim fN As String = fileLabel.Text
            Dim pA As String = Path

            Form3.dnShortener.Text = fN
            Dim weitersuchen As Integer = 0

            Do
                If Form3.dnShortener.Width > Form3.pathMeasure.Width Then
                    Form3.dnShortener.Text = Strings.Left(Form3.dnShortener.Text, Len(Form3.dnShortener.Text) - 1)
                    weitersuchen = 1
                Else
                    Exit Do
                End If
            Loop

            If weitersuchen = 1 Then
                fN = Strings.Left(Form3.dnShortener.Text, Len(Form3.dnShortener.Text) - 2) + "..."
            End If

            Form3.dnShortener.Text = pA
            weitersuchen = 0

            Do
                If Form3.dnShortener.Width > Form3.pathMeasure.Width Then
                    Form3.dnShortener.Text = Strings.Left(Form3.dnShortener.Text, Len(Form3.dnShortener.Text) - 1)
                    weitersuchen = 1
                Else
                    Exit Do
                End If
            Loop

            If weitersuchen = 1 Then
                pA = Strings.Left(Form3.dnShortener.Text, Len(Form3.dnShortener.Text) - 2) + "..."
            End If

            If Form2.Lang.Text = "1" Then
                Form3.Text = "Eigenschaften"
                Form3.Label1.Text = "Dateiname" + ":" + vbCrLf + vbCrLf + "Pfad" + ":" + vbCrLf + vbCrLf + "Größe" + ":" + vbCr + "Zeilen:"
                Form3.Label2.Text = fN + vbCrLf + vbCrLf + pA + vbCrLf + vbCrLf + Len(TextBox1.Text).ToString("N0")
                Form3.Label2.Text = Form3.Label2.Text + " Bytes" + vbCrLf + (TextBox1.GetLineFromCharIndex(Len(TextBox1.Text)) + 1).ToString("N0")
            Else
                Form3.Label1.Text = "File name" + ":" + vbCrLf + vbCrLf + "Path" + ":" + vbCrLf + vbCrLf + "Size" + ":" + vbCrLf + "Lines" + ":"
                Form3.Label2.Text = fN + vbCrLf + vbCrLf + pA + vbCrLf + vbCrLf + Len(TextBox1.Text).ToString("N0")
                Form3.Label2.Text = Form3.Label2.Text + " bytes" + vbCrLf + (TextBox1.GetLineFromCharIndex(Len(TextBox1.Text)) + 1).ToString("N0")
            End If

            If Len(TextBox1.Text) = 0 Then
                Form3.LinkLabel1.Visible = False
                Form3.Label3.Text = "0"
                Form3.Label3.Visible = True
            Else
                Form3.LinkLabel1.Visible = True
                Form3.Label3.Visible = False
            End If
        End If

        ' Both branches end here, so Form3 opens with whichever side was filled.
        Form3.ShowDialog()

    End Sub

    ''' <summary>
    ''' Fits the text the caller has already placed in Form2.dnShortener2 into Dateiname's width and
    ''' writes the result to Dateiname; this sub never sets dnShortener2 itself, so it must be
    ''' filled first.
    ''' </summary>
    Sub dnShorten()

        On Error Resume Next '*****

        Dim weitersuchen As Integer = 0

        Do
            If Form2.dnShortener2.Width > Dateiname.Width Then
                Form2.dnShortener2.Text = Strings.Left(Form2.dnShortener2.Text, Len(Form2.dnShortener2.Text) - 1)
                weitersuchen = 1
            Else
                Exit Do
            End If
        Loop

        ' Unlike the properties dialog, three characters are dropped before "...": a fitted
        ' "Document1234" ends as "Document1...".
        If weitersuchen = 1 Then
            Dateiname.Text = Strings.Left(Form2.dnShortener2.Text, Len(Form2.dnShortener2.Text) - 3) + "..."
        Else
            Dateiname.Text = Form2.dnShortener2.Text
        End If

    End Sub

    Private Sub TextBox1_TextChanged(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles TextBox1.TextChanged

        On Error Resume Next '*****

        ' notNow is raised by the case conversion and date insertion handlers while they edit, so
        ' their snapshot in Form2.coUndo survives; any other edit empties it, leaving nothing from
        ' it for the context menu's Undo to offer.
        If notNow = 0 Then
            Form2.coUndo.Text = ""
        End If
        ' Marks unsaved edits for Form1_FormClosing, including edits made by those handlers.
        changes = 1

    End Sub

    Private Sub CheckForOpenBracketsToolStripMenuItem_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles CheckForOpenBracketsToolStripMenuItem.Click

        On Error Resume Next '*****

        ' Only TextBox1 is checked, so with FocusOn at "1" the command just beeps.
        If Form2.FocusOn.Text = "1" Then
            Beep()
        Else

            Me.Cursor = Cursors.WaitCursor

            Dim b As Integer = 0
            Dim c As Integer = 0
            Dim d As Integer = 0

            ' The text is copied into Form2.workCopy and read one character at a time through that
            ' control's selection, leaving TextBox1's own selection and caret untouched.
            Form2.workCopy.Text = TextBox1.Text

            ' Counts are net per kind, opening minus closing, with no regard to order: "(a))"
            ' leaves b at -1, and ")(" leaves 0 and reports nothing.
            For i = 0 To Len(Form2.workCopy.Text)

                Form2.workCopy.SelectionStart = i
                Form2.workCopy.SelectionLength = 1

                If Form2.workCopy.SelectedText = "(" Then
                    b = b + 1
                End If
                If Form2.workCopy.SelectedText = "{" Then
                    c = c + 1
                End If
                If Form2.workCopy.SelectedText = "[" Then
                    d = d + 1
                End If

                If Form2.workCopy.SelectedText = ")" Then
                    b = b - 1
                End If
                If Form2.workCopy.SelectedText = "}" Then
                    c = c - 1
                End If
                If Form2.workCopy.SelectedText = "]" Then
                    d = d - 1
                End If

            Next

            ' The work copy is emptied so it does not keep a second copy of the document.
            Form2.workCopy.Text = ""

            Me.Cursor = Cursors.Arrow

            Dim message As String = ""

            ' Negative balances, meaning more closers than openers, are turned positive so they
            ' are reported like unclosed openers; "(a))" ends as the line "(  ) – 1".
            If b < 0 Then
                b = 0 - b
            End If
            If c < 0 Then
                c = 0 - c
            End If
            If d < 0 Then
                d = 0 - d
            End If

            ' Only kinds with a nonzero balance get a line, so an empty message means all three
            ' balanced and picks the "none found" wording below.
            If b > 0 Then
                message = message + vbCrLf + "(  ) – " + b.ToString
            End If
            If c > 0 Then
                message = message + vbCrLf + "{  } – " + c.ToString
            End If
            If d > 0 Then
                message = message + vbCrLf + "[  ] – " + d.ToString
            End If


            If Form2.Lang.Text = "1" Then
                If message = "" Then
                    message = "Es wurden keine offenen Klammern gefunden."
                Else
                    message = "Es wurden offene Klammern gefunden:" + message
                End If
                MsgBox(message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Auf offene Klammern prüfen")
            Else
                If message = "" Then
                    message = "No open brackets were found."
                Else
                    message = "Open brackets were found:" + message
                End If
                MsgBox(message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Check for Open Brackets")
            End If

        End If

    End Sub

    Private Sub ÜberToolStripMenuItem_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles ÜberToolStripMenuItem.Click

        On Error Resume Next '*****

        ' The timer is enabled before ShowDialog because that call blocks until Form8 closes.
        Form8.Timer1.Enabled = True
        Form8.ShowDialog()

    End Sub

    Private Sub Form1_FormClosing(
                ByVal sender As Object,
                ByVal e As System.Windows.Forms.FormClosingEventArgs
            ) Handles Me.FormClosing

        On Error Resume Next '*****

        ' With unsaved changes: Cancel keeps the window open; Yes also cancels this close and sets
        ' quitAfterSaving before calling the save handler, leaving that flag for the save path to
        ' read; No falls through and the close goes ahead.
        If changes = 1 Then

            Dim answer As Object

            If Form2.Lang.Text = "1" Then
                answer = MsgBox("Das Dokument wurde seit dem letzten Speichern geändert." + vbCrLf + "Möchten Sie die Änderungen jetzt speichern?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Text File Editor")
            Else
                answer = MsgBox("The document has been modified since last saving." + vbCrLf + "Do you want to save changes now?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Text File Editor")
            End If

            If answer = MsgBoxResult.Cancel Then
                e.Cancel = True
                Return
            ElseIf answer = MsgBoxResult.Yes Then
                e.Cancel = True
                quitAfterSaving = 1
                SaveToolStripMenuItem_Click(Me, e)
                Return
            End If

        End If

        ' The empty Then branches mean skip: nothing is recorded for a document still titled
        ' Untitled or Unbenannt, for one with no save name, or for the Help.txt or Hilfe.txt
        ' beside the program when fileLabel shows that name.
        If Dateiname.Text = "Untitled" Or Dateiname.Text = "Unbenannt" Or SaveFileDialog1.FileName = "" Then
        Else

            If OpenFileDialog1.FileName = My.Application.Info.DirectoryPath + "\Help.txt" And fileLabel.Text = "Help.txt" Then
            ElseIf OpenFileDialog1.FileName = My.Application.Info.DirectoryPath + "\Hilfe.txt" And fileLabel.Text = "Hilfe.txt" Then
            Else

                ' SaveSetting stores the last file name and its isUTF8 flag in the per-user Visual
                ' Basic settings area of the registry.
                SaveSetting("SELRINO Text File Editor gen1", "Settings", "Last_File", SaveFileDialog1.FileName)
                SaveSetting("SELRINO Text File Editor gen1", "Settings", "Last_File_UTF8", isUTF8)

            End If

        End If

    End Sub

    Private Sub ConvertToLowerCaseToolStripMenuItem_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles ConvertToLowerCaseToolStripMenuItem.Click

        On Error Resume Next '*****

        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If

        ' With no selection the conversion would cover the whole text, so the user must confirm;
        ' answering No ends the handler before anything changes.
        If TextBox1.SelectionLength = 0 Then

            Dim answer As Object

            If Form2.Lang.Text = "1" Then
                answer = MsgBox("Möchten Sie diese Änderung auf den gesamten Text anwenden?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "In Kleinschreibung umwandeln")
            Else
                answer = MsgBox("Do you want to apply this change to the complete text?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Convert to Lower Case")
            End If

            If answer = MsgBoxResult.No Then Exit Sub

        End If

        Me.Cursor = Cursors.WaitCursor

        ' notNow goes up before the snapshot and the edit so TextChanged does not clear coUndo,
        ' and back to 0 afterwards so later typing does.
        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength

        ' The selection is saved because replacing Text or SelectedText moves the caret; restoring
        ' it re-selects the converted span.
        Dim selectionStart As Integer = TextBox1.SelectionStart
        Dim selectionLength As Integer = TextBox1.SelectionLength

        If TextBox1.SelectionLength > 0 Then
            TextBox1.SelectedText = LCase(TextBox1.SelectedText)
        Else
            TextBox1.Text = LCase(TextBox1.Text)
        End If

        TextBox1.SelectionStart = selectionStart
        TextBox1.SelectionLength = selectionLength
        notNow = 0

        updateStatus()

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub ConvertToUpperCaseToolStripMenuItem_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles ConvertToUpperCaseToolStripMenuItem.Click

        On Error Resume Next '*****

        ' Mirrors the lower-case handler step for step, with UCase and its own dialog title.
        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If

        If TextBox1.SelectionLength = 0 Then

            Dim answer As Object

            If Form2.Lang.Text = "1" Then
                answer = MsgBox("Möchten Sie diese Änderung auf den gesamten Text anwenden?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "In Großschreibung umwandeln")
            Else
                answer = MsgBox("Do you want to apply this change to the complete text?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Convert to Upper Case")
            End If

            If answer = MsgBoxResult.No Then Exit Sub

        End If

        Me.Cursor = Cursors.WaitCursor

        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength

        Dim selectionStart As Integer = TextBox1.SelectionStart
        Dim selectionLength As Integer = TextBox1.SelectionLength

        If TextBox1.SelectionLength > 0 Then
            TextBox1.SelectedText = UCase(TextBox1.SelectedText)
        Else
            TextBox1.Text = UCase(TextBox1.Text)
        End If

        TextBox1.SelectionStart = selectionStart
        TextBox1.SelectionLength = selectionLength
        notNow = 0

        updateStatus()

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub InsertDateAndTimeToolStripMenuItem_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles InsertDateAndTimeToolStripMenuItem.Click

        On Error Resume Next '*****

        If Form2.FocusOn.Text = "1" Then
            Beep()
            Exit Sub
        End If

        ' The snapshot is taken first so the insertion can be undone through coUndo like a case
        ' conversion.
        notNow = 1
        Form2.coUndo.Text = TextBox1.Text
        coUndoSelStart = TextBox1.SelectionStart
        coUndoSelLength = TextBox1.SelectionLength

        ' DateString has the form MM-dd-yyyy and TimeString HH:mm:ss, so the pieces are rearranged
        ' into dd.MM.yyyy HH:mm, replacing any selection or inserting at the caret.
        TextBox1.SelectedText = Strings.Right(Strings.Left(DateString, 5), 2) + "." + Strings.Left(DateString, 2) + "." + Strings.Right(DateString, 4) + " " + Strings.Left(TimeString, 5)

        updateStatus()
        notNow = 0

    End Sub

    Private Sub InsertDateAndTimeToolStripMenuItem1_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles InsertDateAndTimeToolStripMenuItem1.Click

        On Error Resume Next '*****

        ' Each context-menu handler from here on forwards to its main-menu counterpart with this
        ' form as sender, so both menus share one implementation.
        InsertDateAndTimeToolStripMenuItem_Click(Me, e)

    End Sub

    Private Sub SelectallToolStripMenuItem1_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles SelectallToolStripMenuItem1.Click

        On Error Resume Next '*****

        SelectAllToolStripMenuItem_Click(Me, e)

    End Sub

    Private Sub DeleteToolStripMenuItem1_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles DeleteToolStripMenuItem1.Click

        On Error Resume Next '*****

        DeleteToolStripMenuItem_Click(Me, e)

    End Sub

    Private Sub PasteToolStripMenuItem1_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles PasteToolStripMenuItem1.Click

        On Error Resume Next '*****

        PasteToolStripMenuItem_Click(Me, e)

    End Sub

    Private Sub CopyToolStripMenuItem1_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles CopyToolStripMenuItem1.Click

        On Error Resume Next '*****

        CopyToolStripMenuItem_Click(Me, e)

    End Sub

    Private Sub CutToolStripMenuItem1_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles CutToolStripMenuItem1.Click

        On Error Resume Next '*****

        CutToolStripMenuItem_Click(Me, e)

    End Sub

    Private Sub UndoToolStripMenuItem1_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles UndoToolStripMenuItem1.Click

        On Error Resume Next '*****

        UndoToolStripMenuItem_Click(Me, e)

    End Sub

    Private Sub ContextMenuStrip1_Opening(
                ByVal sender As System.Object,
                ByVal e As System.ComponentModel.CancelEventArgs
            ) Handles ContextMenuStrip1.Opening

        On Error Resume Next '*****

        ' Undo is offered when TextBox1 can undo on its own or when Form2.coUndo holds a snapshot
        ' from a case conversion or date insertion.
        If TextBox1.CanUndo Then
            UndoToolStripMenuItem1.Enabled = True
        Else
            UndoToolStripMenuItem1.Enabled = False
        End If

        If Len(Form2.coUndo.Text) > 0 Then
            UndoToolStripMenuItem1.Enabled = True
        End If


        If Form2.FocusOn.Text = "1" Then
            UndoToolStripMenuItem.Enabled = False
        End If


        ' Editing entries, together with ToolStripMenuItem10 and ToolStripMenuItem19, are hidden
        ' while FocusOn is "1", matching the handlers that beep in that state; the next opening
        ' with another value shows them again.
        If Form2.FocusOn.Text = "1" Then
            UndoToolStripMenuItem1.Visible = False
            ToolStripMenuItem10.Visible = False
            CutToolStripMenuItem1.Visible = False
            PasteToolStripMenuItem1.Visible = False
            DeleteToolStripMenuItem1.Visible = False
            InsertDateAndTimeToolStripMenuItem1.Visible = False
            ToolStripMenuItem19.Visible = False
            ReplaceToolStripMenuItem1.Visible = False
        Else
            UndoToolStripMenuItem1.Visible = True
            ToolStripMenuItem10.Visible = True
            CutToolStripMenuItem1.Visible = True
            PasteToolStripMenuItem1.Visible = True
            DeleteToolStripMenuItem1.Visible = True
            InsertDateAndTimeToolStripMenuItem1.Visible = True
            ToolStripMenuItem19.Visible = True
            ReplaceToolStripMenuItem1.Visible = True
        End If

        ' The context entry appears only while the main-menu ShowSecondFileToolStripMenuItem is
        ' checked, and this is recomputed on every opening.
        If ShowSecondFileToolStripMenuItem.Checked = True Then
            ShowSecondFileToolStripMenuItem1.Visible = True
        Else
            ShowSecondFileToolStripMenuItem1.Visible = False
        End If

    End Sub

    Private Sub FindToolStripMenuItem1_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles FindToolStripMenuItem1.Click

        On Error Resume Next '*****

        FindToolStripMenuItem_Click(Me, e)

    End Sub

    Private Sub ReplaceToolStripMenuItem1_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles ReplaceToolStripMenuItem1.Click

        On Error Resume Next '*****

        ReplaceToolStripMenuItem_Click(Me, e)

    End Sub

    Private Sub GoToToolStripMenuItem1_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles GoToToolStripMenuItem1.Click

        On Error Resume Next '*****

        GoToToolStripMenuItem_Click(Me, e)

    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs
            ) Handles CheckForUpdatesToolStripMenuItem.Click

        On Error Resume Next '*****

        ' Whether the marker file "_is_ws" exists in the program folder decides the branch: if
        ' present, a message points the user to the store for updates; otherwise Form9 opens, with
        ' its timer enabled first since ShowDialog blocks.
        Dim ws As Object = IO.File.Exists(My.Application.Info.DirectoryPath + "\_is_ws")

        If ws Then
            If Form2.Lang.Text = "1" Then
                MsgBox("Bitte rufen Sie Aktualisierungen für dieses Produkt über den Microsoft Store ab.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Auf Aktualisierungen prüfen")
            Else
                MsgBox("Please get updates for this product through the Microsoft Store.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Check for Updates")
            End If
        Else
            Form9.Timer1.Enabled = True
            Form9.ShowDialog()
        End If

    End Sub

End Class
