' Handles the menu commands that open a text file, start a new empty document and close the
' window, all working on Form1's shared fields. Open and New first ask to save when changes is 1.
' They then record the outgoing document's path and encoding in the registry settings, unless that
' document is untitled or the help file. Open passes a single chosen file to openProcedure, which
' reads it as UTF-8 or with the default encoding, normalises line breaks, and updates the labels,
' the save path and the flags. When a default-encoded read shows UTF-8 markers, openProcedure
' loops to reread the file as UTF-8 if the user agrees.
Imports System.IO
Imports System.Text
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are 0/1 flags unless noted. changes is 1 while edits are unsaved, and both handlers
    ''' here reset it to 0. isUTF8 records how the loaded document was read, and discardU8 asks
    ''' openProcedure for a UTF-8 reread on its next pass. The -99 starting values lie outside any
    ''' real selection start or length.
    ''' </summary>
    Dim changes = 0, ctrlPressed = 0, oldChanges = 0, discardU8 = 0, fullScreen = 0, isMinimized = 0, isUTF8 = 0,
        last2nd As String = "", last2nd_U8 = 0, last2nd_SelStart = 0, last2nd_SelLength = 0, fadeInStep = 0, notNow = 0, quitAfterSaving = 0,
        coUndoSelStart = 0, coUndoSelLength = 0, searchIsOpen = 0, replaceIsOpen = 0, gotoIsOpen = 0,
        lastSelStart = 0, lastSelLength = 0, StrgT_St = -99, StrgT_Len = -99, StrgT2_St = -99, StrgT2_Len = -99

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' These three setters let other forms reset the open flags to 0, since class-level Dim fields
    ''' are private to Form1.
    ''' </summary>
    Public Sub unsetSearchIsOpen()
        On Error Resume Next
        searchIsOpen = 0
    End Sub

    Public Sub unsetReplaceisOpen()
        On Error Resume Next
        replaceIsOpen = 0
    End Sub

    Public Sub unsetGotoIsOpen()
        On Error Resume Next
        gotoIsOpen = 0
    End Sub

    ''' <summary>
    ''' Shows the open dialog. It opens one file here, or starts a new process for each file when
    ''' several are chosen.
    ''' </summary>
    Public Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click

        On Error Resume Next
        Dim antwort
        If changes = 1 Then
            If Form2.Lang.Text = "1" Then
                ' No falls through and discards the changes.
                antwort = MsgBox("Das Dokument wurde seit dem letzten Speichern geändert." + vbCrLf + "Möchten Sie die Änderungen jetzt speichern?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Title:="Text File Editor")
            Else
                antwort = MsgBox("The document has been modified since last saving." + vbCrLf + "Do you want to save changes now?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Title:="Text File Editor")
            End If
            If antwort = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            ' Yes saves through the save handler and then ends this call, so no open dialog is
            ' shown this time.
            If antwort = MsgBoxResult.Yes Then
                SaveToolStripMenuItem_Click(Me, e)
                Exit Sub
            End If
        End If

        ' The second filter lists the same extensions as the first. Choosing it sets FilterIndex
        ' to 2, which openProcedure reads as a request for UTF-8.
        If Form2.Lang.Text = "1" Then
            OpenFileDialog1.Title = "Öffnen"
            OpenFileDialog1.Filter = "Häufige Textformate|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|Häufige Textformate UTF-8-codiert|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|Alle Dateien|*.*"
        Else
            OpenFileDialog1.Title = "Open"
            OpenFileDialog1.Filter = "Common Text Formats|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|Common Text Formats UTF-8 encoded|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|All Files|*.*"
        End If
        ' Last_Folder is used only if that directory still exists. An empty saved value, stored
        ' when no separator was found, fails the check and falls back to My Documents.
        If IO.Directory.Exists(GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_Folder", FileIO.SpecialDirectories.MyDocuments + "\")) = False Then
            OpenFileDialog1.InitialDirectory = FileIO.SpecialDirectories.MyDocuments + "\"
        Else
            OpenFileDialog1.InitialDirectory = GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_Folder", FileIO.SpecialDirectories.MyDocuments + "\")
        End If

        ' With the UTF-8 default setting at 1, the UTF-8 filter is preselected, so files opened
        ' without changing the filter are read as UTF-8.
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "UTF-8_by_default", 0) = 1 Then
            OpenFileDialog1.FilterIndex = 2
        End If

        If OpenFileDialog1.ShowDialog = DialogResult.OK Then ' 6
            ' Several selected files are not loaded here. Each one is passed as a command-line
            ' argument to a new instance, and the presence of the _is_ws marker file decides which
            ' of two executable names is launched.
            If OpenFileDialog1.FileNames.Count > 1 Then ' 8
                For i As Integer = 0 To OpenFileDialog1.FileNames.Count - 1
                    If IO.File.Exists(My.Application.Info.DirectoryPath + "\_is_ws") Then
                        Shell(My.Application.Info.DirectoryPath + "\SELRINO Text File Editor.exe " + OpenFileDialog1.FileNames(i), AppWinStyle.NormalFocus)
                    Else
                        Shell(My.Application.Info.DirectoryPath + "\Editor.exe " + OpenFileDialog1.FileNames(i), AppWinStyle.NormalFocus)
                    End If
                Next i
            Else ' 8

                Dim tempstr = ""
                ' This scans backwards for the last path separator and keeps the path up to it, e.g.
                ' "C:\Docs\a.txt" gives "C:\Docs\". Without a separator, tempstr stays empty and
                ' that empty value is saved.
                For i As Integer = Len(OpenFileDialog1.FileName) To 1 Step -1
                    If Strings.Right(Strings.Left(OpenFileDialog1.FileName, i), 1) = IO.Path.DirectorySeparatorChar Then
                        tempstr = Strings.Left(OpenFileDialog1.FileName, i)
                        Exit For
                    End If
                Next i

                ' The folder is saved before the read is attempted, so it is kept even if reading
                ' the file then fails.
                SaveSetting("SELRINO Text File Editor gen1", "Settings", "Last_Folder", tempstr)

                ' Last_File and Last_File_UTF8 describe the document being replaced, taken from
                ' SaveFileDialog1 and isUTF8 before openProcedure overwrites both. Untitled
                ' documents and an empty save path store nothing.
                If Dateiname.Text = "Untitled" Or Dateiname.Text = "Unbenannt" Or SaveFileDialog1.FileName = "" Then
                    ' 9
                Else


                    ' Recording is skipped when the current document is the program's own help
                    ' file and the current label names it.
                    If SaveFileDialog1.FileName = My.Application.Info.DirectoryPath + "\Help.txt" And fileLabel.Text = "Help.txt" Then ' 11
                    Else

                        ' The German help file is skipped the same way, by jumping past both
                        ' SaveSetting calls to label 10.
                        If SaveFileDialog1.FileName = My.Application.Info.DirectoryPath + "\Hilfe.txt" And fileLabel.Text = "Hilfe.txt" Then ' 12
                            GoTo 10
                        End If ' 12

                        SaveSetting("SELRINO Text File Editor gen1", "Settings", "Last_File", SaveFileDialog1.FileName)
                        SaveSetting("SELRINO Text File Editor gen1", "Settings", "Last_File_UTF8", isUTF8)

                    End If ' 11
10:
                End If ' 9
                ' Passing 0 lets openProcedure offer the UTF-8 reread.
                openProcedure(0)
            End If ' 8

        End If ' 6

    End Sub

    ''' <summary>
    ''' Loads OpenFileDialog1.FileName into TextBox1, and each pass of the Do loop reads the file
    ''' once. The loop repeats only when a default-encoding read shows UTF-8 markers and the user
    ''' accepts the reread; every other path exits. With param 1 the file is loaded but the UTF-8
    ''' question is never asked. Failures are detected by checking Err.Number after each read.
    ''' </summary>
    Sub openProcedure(param As Integer)

        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor

        ' help_text, error_text and utf8_modus are 0/1 flags local to one call, and help_text
        ' stays set across loop passes.
        Dim antwort As Object, help_text = 0, error_text = 0, utf8_modus = 0
        Do ' 1
5:
            If OpenFileDialog1.FileName = My.Application.Info.DirectoryPath + "\Hilfe.txt" Or OpenFileDialog1.FileName = My.Application.Info.DirectoryPath + "\Help.txt" Then ' 5
                help_text = 1
            End If ' 5

            ' UTF-8 is used for the UTF-8 filter, for the help files, and for the second pass
            ' requested through discardU8.
            If OpenFileDialog1.FilterIndex = 2 Or help_text = 1 Or discardU8 = 1 Then
                ' 5
                Err.Clear()
                ' Err was cleared just before, so error_text reflects only this read. On failure
                ' the assignment is skipped under On Error Resume Next, and the open ends at 20.
                TextBox1.Text = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName, System.Text.Encoding.UTF8)
                If Err.Number > 0 Then
                    error_text = 1
                    GoTo 20
                End If

                antwort = 0
                antwort = InStr(TextBox1.Text, vbLf)

                ' Text holding a line feed has every carriage return removed and every line feed
                ' widened to CR LF. For example, "a" CR LF "b" LF "c" CR becomes "a" CR LF "b" CR
                ' LF "c". Text with no line feed is left untouched, so lone carriage returns
                ' survive there.
                If antwort > 0 Then
                    TextBox1.Text = TextBox1.Text.Replace(vbCr, "")
                    TextBox1.Text = TextBox1.Text.Replace(vbLf, vbCrLf)
                End If

                If OpenFileDialog1.FileName = My.Application.Info.DirectoryPath + "\Hilfe.txt" Or OpenFileDialog1.FileName = My.Application.Info.DirectoryPath + "\Help.txt" Then ' 6
                    ' A help file that starts with a blank line loses only that first CR LF pair.
                    If Strings.Left(TextBox1.Text, 2) = vbCrLf Then ' 7
                        TextBox1.Text = Strings.Right(TextBox1.Text, Len(TextBox1.Text) - 2)
                    End If ' 7
                End If ' 6
                ' discardU8 is cleared so the next open starts from the filter choice again.
                isUTF8 = 1 : discardU8 = 0
            Else ' 5
                Err.Clear()
                TextBox1.Text = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName, System.Text.Encoding.Default)
                If Err.Number > 0 Then
                    error_text = 1
                    GoTo 20
                End If

                antwort = 0
                antwort = InStr(TextBox1.Text, vbLf)

                If antwort > 0 Then
                    TextBox1.Text = TextBox1.Text.Replace(vbCr, "")
                    TextBox1.Text = TextBox1.Text.Replace(vbLf, vbCrLf)
                End If

                ' This pass marks the document as not UTF-8 unless a later pass rereads it.
                isUTF8 = 0

                ' If any one of the listed marker sequences appears, utf8_modus is set, and the
                ' chain stops at the first match. The flag is acted on only after the text has
                ' been shown, near the end of the loop.
                If InStr(TextBox1.Text, "Ã¤") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã¶") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã¼") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã„") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã–") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ãœ") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "ÃŸ") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã¡") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã¢") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã©") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ãª") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã¨") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã" + ChrW(173)) > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã®") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã¬") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã³") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã´") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã²") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ãº") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã»") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã¹") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã‚") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã€") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã‰") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "ÃŠ") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ãˆ") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "ÃŽ") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "ÃŒ") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã’") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ãš") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã›") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "Ã™") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "â€ž") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "â€œ") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "â€") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "â€¢") > 0 Then ' 6
                    utf8_modus = 1
                ElseIf InStr(TextBox1.Text, "â€" + Chr(147)) > 0 Then ' 6
                    utf8_modus = 1
                End If ' 6
10:
            End If ' 5

            ' ClearUndo runs after the new text is loaded, so undo cannot bring back the previous
            ' document.
            TextBox1.ClearUndo()

            ' With these attribute flags, Dir returns the bare file name even for read-only,
            ' system or hidden files. That name goes to Form2.dnShortener2 before dnShorten runs,
            ' and then to fileLabel. The window title uses Dateiname as it stands after dnShorten.
            Form2.dnShortener2.Text = Dir(OpenFileDialog1.FileName, vbReadOnly + vbSystem + vbHidden)
            dnShorten()
            fileLabel.Text = Dir(OpenFileDialog1.FileName, vbReadOnly + vbSystem + vbHidden)

            ' From here on the opened path is the save target. It is also what the error branch
            ' restores into OpenFileDialog1 if a later pass fails to read.
            SaveFileDialog1.FileName = OpenFileDialog1.FileName
            Me.Text = Dateiname.Text + " – SELRINO Text File Editor"
            Me.Cursor = Cursors.Arrow
            ' changes is reset after all the text assignments above, so the freshly loaded
            ' document starts with no pending edits.
            changes = 0
            updateStatus()

            TextBox1.Focus()
            Form2.FocusOn.Text = "0"

20:
            If error_text = 1 Then ' 5
                ' A file that could not be read leaves the open document, its name and its
                ' encoding as they were.
                OpenFileDialog1.FileName = SaveFileDialog1.FileName
                discardU8 = 0
                Me.Cursor = Cursors.Arrow
                If Form2.Lang.Text = "1" Then
                    MsgBox("Beim Lesen der Datei trat ein Fehler auf.", MsgBoxStyle.Critical, "Öffnen")
                Else
                    MsgBox("An error occurred while reading the file.", MsgBoxStyle.Critical, "Open")
                End If
                Exit Sub
            End If ' 5

            ' A read that succeeded but produced no text, with a path longer than five characters,
            ' shows a display warning and ends without the UTF-8 question.
            If Len(TextBox1.Text) = 0 And Len(OpenFileDialog1.FileName) > 5 Then ' 5
                If Form2.Lang.Text = "1" Then
                    MsgBox("Der Inhalt der Datei kann nicht korrekt angezeigt werden.", MsgBoxStyle.Critical, "Öffnen")
                Else
                    MsgBox("The content of the file cannot be displayed correctly.", MsgBoxStyle.Critical, "Open")
                End If
                Exit Sub
            End If ' 5

            ' Passing 1 stops here after a successful load, so callers using it never see the
            ' UTF-8 prompt.
            If param = 1 Then
                Exit Sub
            End If

            ' Yes sets discardU8 and loops, so the next pass takes the UTF-8 branch and rereads
            ' the same file. That pass leaves utf8_modus at 0, so it ends at the final Else. No
            ' keeps the default-encoding text already shown.
            If utf8_modus = 1 Then ' 5
                If Form2.Lang.Text = "1" Then
                    antwort = MsgBox("Offenbar ist diese Datei UTF-8 kodiert, was bei Sonderzeichen zu Darstellungsfehlern führen kann. Möchten Sie diese Datei jetzt mit UTF-8 öffnen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Öffnen")
                Else
                    antwort = MsgBox("Apparently, this file is UTF-8 encoded, which can lead to display errors with special characters. Would you like to open this file with UTF-8 now? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Open")
                End If

                If antwort = MsgBoxResult.Yes Then ' 6
                    discardU8 = 1 : utf8_modus = 0
                Else ' 6
                    Exit Sub
                End If ' 6
            Else ' 5
                Exit Sub
            End If ' 5
        Loop ' 1

    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click

        On Error Resume Next
        Me.Close()

    End Sub

    ''' <summary>
    ''' Replaces the document with an empty untitled one after the same save prompt as Open, and Yes
    ''' saves and returns without clearing. The outgoing path is recorded as in Open, except that
    ''' the help-file test looks at OpenFileDialog1 rather than SaveFileDialog1.
    ''' </summary>
    Public Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click

        On Error Resume Next

        Dim antwort
        If changes = 1 Then
            If Form2.Lang.Text = "1" Then
                antwort = MsgBox("Das Dokument wurde seit dem letzten Speichern geändert." + vbCrLf + "Möchten Sie die Änderungen jetzt speichern?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Title:="Text File Editor")
            Else
                antwort = MsgBox("The document has been modified since last saving." + vbCrLf + "Do you want to save changes now?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Title:="Text File Editor")
            End If
            If antwort = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            If antwort = MsgBoxResult.Yes Then
                SaveToolStripMenuItem_Click(Me, e)
                Exit Sub
            End If
        End If

        If Dateiname.Text = "Untitled" Or Dateiname.Text = "Unbenannt" Or SaveFileDialog1.FileName = "" Then
            ' 9
        Else

            If OpenFileDialog1.FileName = My.Application.Info.DirectoryPath + "\Help.txt" And fileLabel.Text = "Help.txt" Then
                ' 11
            Else

                If OpenFileDialog1.FileName = My.Application.Info.DirectoryPath + "\Hilfe.txt" And fileLabel.Text = "Hilfe.txt" Then

                    ' 12
                    GoTo 10
                End If ' 12

                SaveSetting("SELRINO Text File Editor gen1", "Settings", "Last_File", SaveFileDialog1.FileName)
                SaveSetting("SELRINO Text File Editor gen1", "Settings", "Last_File_UTF8", isUTF8)

            End If ' 11
10:
        End If ' 9


        ' ClearUndo follows the clear so undo cannot restore the discarded text.
        TextBox1.Text = ""
        TextBox1.ClearUndo()
        If Form2.Lang.Text = "1" Then
            Dateiname.Text = "Unbenannt"
            Me.Text = "Unbenannt – SELRINO Text File Editor"
        Else
            Dateiname.Text = "Untitled"
            Me.Text = "Untitled – SELRINO Text File Editor"
        End If

        fileLabel.Text = Dateiname.Text
        ' Emptying the save path leaves the next save with no target, and it makes the next New or
        ' Open record nothing for this document.
        SaveFileDialog1.FileName = ""
        TextBox1.Focus()
        Form2.FocusOn.Text = "0"
        isUTF8 = 0
        changes = 0

    End Sub

End Class
