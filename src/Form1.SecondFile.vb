' Shows a second, read-only text pane beside the main editor and handles a few menu actions for
' the main pane. ShowSecondFileToolStripMenuItem_Click either hides the second pane, or asks for a
' file and passes it to open2nd. open2nd reads the file as UTF-8 or with Encoding.Default,
' normalises line breaks and reshapes the status area, and it may read the file again as UTF-8
' after asking the user. Form2.FocusOn.Text is shared state: "1" means TextBox2 is active and
' anything else means TextBox1, and several handlers branch on it or just beep when the second
' pane is active. last2nd and last2nd_U8 hold the last second file that was not a help file and
' whether it was read as UTF-8, so the dialog can point back to it after a help file was shown.
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Repeated presses widen the selection. A press selects the word at the caret, and if the
    ''' selection still equals what the previous press left behind, it selects the whole paragraph
    ''' instead. Form2.FocusOn decides which TextBox and which stored start/length pair are used.
    ''' </summary>
    Private Sub StrgTToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StrgTToolStripMenuItem.Click

        On Error Resume Next

        'Absatz oder Wort? 24.08.2022

        If Form2.FocusOn.Text = "1" Then

            If TextBox2.SelectionStart = StrgT2_St And TextBox2.SelectionLength = StrgT2_Len Then

                SelectThisParagraphToolStripMenuItem_Click(Me, e)

            Else

                SelectThisWordToolStripMenuItem_Click(Me, e)

            End If

            ' Stored after the selection call so the next press can tell whether the user changed
            ' the selection in between. For example, if the word select left start 10 and length 5
            ' and nothing moved, the next press matches and selects the paragraph.
            StrgT2_St = TextBox2.SelectionStart
            StrgT2_Len = TextBox2.SelectionLength

        Else

            If TextBox1.SelectionStart = StrgT_St And TextBox1.SelectionLength = StrgT_Len Then

                SelectThisParagraphToolStripMenuItem_Click(Me, e)

            Else

                SelectThisWordToolStripMenuItem_Click(Me, e)

            End If

            StrgT_St = TextBox1.SelectionStart
            StrgT_Len = TextBox1.SelectionLength

        End If

    End Sub

    ''' <summary>
    ''' Opens a file passed on the command line in the main pane, and shows a not-found message in
    ''' the current language if the path does not exist.
    ''' </summary>
    Private Sub Timer7_Tick(sender As Object, e As EventArgs) Handles Timer7.Tick

        On Error Resume Next

        ' Disabled before anything else, so the handler runs once even if opening the file or
        ' showing a message box takes time.
        Timer7.Enabled = False

        ' The whole argument string is treated as one path, and an empty string means nothing was
        ' passed.
        If Len(Command$()) > 0 Then

            If IO.File.Exists(Command$()) = False Then

                If Form2.Lang.Text = "1" Then

                    MsgBox("Die Datei """ & Command$() & """ wurde nicht gefunden.", vbCritical, "Öffnen")

                Else

                    MsgBox("The file """ & Command$() & """ was not found.", vbCritical, "Open")

                End If

            Else

                OpenFileDialog1.FileName = Command$()
                openProcedure(0) 'Wert nur bei Sicherung kleiner 32768 Zeichen setzen, sonst = 0 31.07.2022

            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles centred alignment for both panes and stores the choice in the Center_Text registry
    ''' setting (1 = centred, 0 = left). Both panes' selections are cached first and restored at the
    ''' end, and the pane that had focus gets it back.
    ''' </summary>
    Private Sub CenterTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CenterTextToolStripMenuItem.Click

        On Error Resume Next

        ' Read before any focus change, because the code below moves focus and sets FocusOn to "1"
        ' when it visits TextBox2, and the value from entry is needed at the end.
        Dim whichIsSelected As String = Form2.FocusOn.Text

        Dim cacheSelStart As Integer = TextBox1.SelectionStart
        Dim cacheSelLength As Integer = TextBox1.SelectionLength
        Dim cacheSelStart2 As Integer = TextBox2.SelectionStart
        Dim cacheSelLength2 As Integer = TextBox2.SelectionLength

        TextBox1.Focus()

        ' GetSetting returns a string that is compared with 1 through implicit conversion, and the
        ' default 0 means the first toggle turns centring on.
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Center_Text", 0) = 1 Then

            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Center_Text", 0)
            TextBox1.TextAlign = HorizontalAlignment.Left
            TextBox2.TextAlign = HorizontalAlignment.Left
            CenterTextToolStripMenuItem.Checked = False

        Else

            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Center_Text", 1)
            TextBox1.TextAlign = HorizontalAlignment.Center
            TextBox2.TextAlign = HorizontalAlignment.Center
            CenterTextToolStripMenuItem.Checked = True

        End If

        ' Timer1_Tick is run with a collapsed caret at the end of the selection, and DoEvents lets
        ' pending window messages be handled before the original selection is put back.
        TextBox1.SelectionStart = cacheSelStart + cacheSelLength
        TextBox1.SelectionLength = 0
        TextBox1.Focus()
        Timer1_Tick(Me, e)

        Application.DoEvents()

        TextBox1.SelectionStart = cacheSelStart
        TextBox1.SelectionLength = cacheSelLength

        ' The same pass is made for TextBox2 only while the second pane is shown. FocusOn is set
        ' by hand so it matches the pane that has focus while Timer1_Tick runs.
        If ShowSecondFileToolStripMenuItem.Checked = True Then

            TextBox2.Focus()
            Form2.FocusOn.Text = "1"
            TextBox2.SelectionStart = cacheSelStart2 + cacheSelLength2
            TextBox2.SelectionLength = 0
            Timer1_Tick(Me, e)

            Application.DoEvents()

            TextBox2.SelectionStart = cacheSelStart2
            TextBox2.SelectionLength = cacheSelLength2

        End If

        ' Focus and selection go back to whichever pane was active on entry, using the values
        ' cached at the start.
        If whichIsSelected = "1" Then

            TextBox2.Focus()
            TextBox2.SelectionStart = cacheSelStart2
            TextBox2.SelectionLength = cacheSelLength2

        Else

            TextBox1.Focus()
            TextBox1.SelectionStart = cacheSelStart
            TextBox1.SelectionLength = cacheSelLength

        End If

    End Sub

    ''' <summary>
    ''' Text modules work only on the main pane, so with the second pane active this handler only
    ''' beeps. notNow is 1 while Form16 is open and goes back to 0 when the dialog closes.
    ''' </summary>
    Private Sub TextModulesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextModulesToolStripMenuItem.Click

        On Error Resume Next

        If Form2.FocusOn.Text = "1" Then

            Beep()

        Else

            notNow = 1
            Form16.ShowDialog()
            notNow = 0

        End If

    End Sub

    ''' <summary>
    ''' Works as a toggle. When the pane is shown, it hides it and exits. Otherwise it sets the
    ''' dialog's filter and title by language, picks the starting folder, and loads the chosen file
    ''' through open2nd.
    ''' </summary>
    Private Sub ShowSecondFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowSecondFileToolStripMenuItem.Click

        On Error Resume Next

        If ShowSecondFileToolStripMenuItem.Checked = True Then 'Second File unsichtbar machen.

            ' If the pane holds one of the help files from the application folder, the dialog's
            ' file name is set back to the last real second file.
            If OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Help.txt" Or OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" Then

                OpenFileDialog2.FileName = last2nd

            End If

            ' Cleared on hide, and last2nd_U8 = 0 means the next open2nd uses the encoding
            ' selected in the dialog.
            last2nd = ""
            last2nd_U8 = 0

            fileDivider.Visible = False

            If StatusBarToolStripMenuItem.Checked = True Then bottomDivider.Visible = False

            ShowSecondFileToolStripMenuItem.Checked = False
            mainContainer2.Visible = False
            statusBar2.Visible = False
            ' Reverses the height taken from statusBar and the top padding added in open2nd on
            ' first show. The two changes must stay paired, or the status area shifts by
            ' bottomAbsMeasure.Height on every toggle.
            statusBar.Height += Form2.bottomAbsMeasure.Height
            fileLabel.Padding = New Padding(0, 0, 0, 0)
            statusLabel.Padding = New Padding(0, 0, 0, 0)

            TextBox2.Clear()
            TextBox1.Focus()

            ' Only the main pane remains, so the focus state is reset to it.
            Form2.FocusOn.Text = "0"

            Resizing()

            Exit Sub

        ElseIf Form2.Lang.Text = "1" Then

            OpenFileDialog2.Filter = "Häufige Textformate|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|Häufige Textformate UTF-8-codiert|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|Alle Dateien|*.*"
            OpenFileDialog2.Title = "Zweite Datei anzeigen"

        Else

            OpenFileDialog2.Filter = "Common Text Formats|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|Common Text Formats UTF-8 encoded|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|All Files|*.*"
            OpenFileDialog2.Title = "Show Second File"

        End If

        ' Last_Folder_2 is written by open2nd. If the setting is missing, the default is My
        ' Documents, and if the stored folder no longer exists, My Documents is used as well.
        If Not IO.Directory.Exists(GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_Folder_2", FileIO.SpecialDirectories.MyDocuments & "\")) Then

            OpenFileDialog2.InitialDirectory = FileIO.SpecialDirectories.MyDocuments & "\"

        Else

            OpenFileDialog2.InitialDirectory = GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_Folder_2", FileIO.SpecialDirectories.MyDocuments & "\")

        End If

        ' FilterIndex is 1-based, and 2 selects the UTF-8 entry, which makes open2nd read the file
        ' as UTF-8.
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "UTF-8_by_default", 0) = 1 Then OpenFileDialog2.FilterIndex = 2

        If OpenFileDialog2.ShowDialog() = DialogResult.OK Then

            ' Cleared for the newly chosen file, so no selection remembered for an earlier second
            ' file carries over.
            last2nd_SelStart = 0
            last2nd_SelLength = 0
            open2nd()

        End If

    End Sub

    ''' <summary>
    ''' Loads OpenFileDialog2.FileName into TextBox2 and shows the second pane.
    ''' secondFileStatusIsShown records whether the pane was already visible, so the height and
    ''' padding change is applied only once. helpFileReload forces the UTF-8 branch, and both are
    ''' set again when the user accepts a UTF-8 reload and execution jumps back to label 5.
    ''' </summary>
    Sub open2nd()

        ' Execution continues past errors, so each read is followed by a check of Err.Number that
        ' sets readError.
        On Error Resume Next

        Dim secondFileStatusIsShown As Integer = 0

        If ShowSecondFileToolStripMenuItem.Checked Then secondFileStatusIsShown = 1

        Dim readError As Integer = 0
        Dim openedInUTF8 As Integer = 0
        Dim thisFolder As String = ""
        Dim l As Integer
        Dim newLine2 As Integer
        Dim helpFileReload As Integer

        ' Help files live in the application folder and are not stored as the last folder.
        If OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Help.txt" Or OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" Then


        Else


            ' This scans backwards for the last path separator ("\" on Windows). thisFolder keeps
            ' the trailing separator, and it stays "" when the name has none.
            For l = Len(OpenFileDialog2.FileName) To 1 Step -1

                ' For example, a file name in a folder C:\Docs gives thisFolder = "C:\Docs\".
                If Strings.Right(Strings.Left(OpenFileDialog2.FileName, l), 1) = IO.Path.DirectorySeparatorChar Then

                    thisFolder = Strings.Left(OpenFileDialog2.FileName, l)
                    Exit For

                End If

            Next

            ' Read back by ShowSecondFileToolStripMenuItem_Click as the dialog's starting folder.
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Last_Folder_2", thisFolder)

        End If

        Me.Cursor = Cursors.WaitCursor

        newLine2 = 0
        helpFileReload = 0

        ' Help files are always read through the UTF-8 branch below, whatever filter is selected
        ' in the dialog.
        If OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" Or OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Help.txt" Then helpFileReload = 1

5:

        ' last2nd_U8 is 1 when the last second file took the UTF-8 branch, so a reload stays in
        ' UTF-8 even if the dialog filter is the ANSI entry.
        If OpenFileDialog2.FilterIndex = 2 Or helpFileReload = 1 Or last2nd_U8 = 1 Then

            ' Cleared so that only an error from this read sets readError.
            Err.Clear()
            TextBox2.Text = My.Computer.FileSystem.ReadAllText(OpenFileDialog2.FileName, System.Text.Encoding.UTF8)

            If Err.Number > 0 Then readError = 1

            newLine2 = 0
            ' Line breaks are normalised by removing every CR and turning each LF into CRLF. For
            ' example, "a" CRLF "b" LF "c" becomes "a" CRLF "b" CRLF "c". Text with no LF at all
            ' is left exactly as read.
            newLine2 = InStr(TextBox2.Text, vbLf)

            If newLine2 > 0 Then

                TextBox2.Text = TextBox2.Text.Replace(vbCr, "")
                TextBox2.Text = TextBox2.Text.Replace(vbLf, vbCrLf)

            End If

            ' For the help files, a single leading CRLF is dropped, which shortens the text by two
            ' characters.
            If OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" Or OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Help.txt" Then If Strings.Left(TextBox2.Text, 2) = vbCrLf Then TextBox2.Text = Strings.Right(TextBox2.Text, Len(TextBox2.Text) - 2)

            ' The help files leave it as it was, so Esc brings the last second file back in its
            ' encoding.
            If OpenFileDialog2.FileName <> My.Application.Info.DirectoryPath & "\Hilfe.txt" And OpenFileDialog2.FileName <> My.Application.Info.DirectoryPath & "\Help.txt" Then last2nd_U8 = 1

        Else

            Err.Clear()
            ' This branch reads with Encoding.Default and then applies the same line-break
            ' normalisation as the UTF-8 branch.
            TextBox2.Text = My.Computer.FileSystem.ReadAllText(OpenFileDialog2.FileName, System.Text.Encoding.Default)

            If Err.Number > 0 Then readError = 1

            newLine2 = 0
            newLine2 = InStr(TextBox2.Text, vbLf)

            If newLine2 > 0 Then

                TextBox2.Text = TextBox2.Text.Replace(vbCr, "")
                TextBox2.Text = TextBox2.Text.Replace(vbLf, vbCrLf)

            End If

            ' The chain sets openedInUTF8 as soon as any listed character sequence occurs in the
            ' text, and the first match ends the checks. The flag later triggers the question
            ' whether to reload the file as UTF-8.
            If InStr(TextBox2.Text, "Ã¤") > 0 Then

                openedInUTF8 = 1 '07.09.2020

            ElseIf InStr(TextBox2.Text, "Ã¶") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã¼") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã„") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã–") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ãœ") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "ÃŸ") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã¡") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã¢") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã©") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ãª") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã¨") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã" & ChrW(173)) > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã®") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã¬") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã³") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã´") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã²") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ãº") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã»") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã¹") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã‚") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã€") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã‰") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "ÃŠ") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ãˆ") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "ÃŽ") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "ÃŒ") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã’") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ãš") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã›") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "Ã™") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "â€ž") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "â€œ") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "â€") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "â€¢") > 0 Then

                openedInUTF8 = 1

            ElseIf InStr(TextBox2.Text, "â€" & Chr(147)) > 0 Then

                openedInUTF8 = 1

            End If

10:

            ' Reading through this branch records the file as not UTF-8 for later reloads.
            last2nd_U8 = 0

        End If

        If Form2.Lang.Text = "1" Then

            ' Dir with these attribute flags returns only the file name, also for read-only,
            ' hidden or system files, and the label adds a read-only note.
            fileLabel2.Text = Dir(OpenFileDialog2.FileName, vbReadOnly Or vbHidden Or vbSystem) & " (nur lesen)"

        Else

            fileLabel2.Text = Dir(OpenFileDialog2.FileName, vbReadOnly Or vbHidden Or vbSystem) & " (read-only)"

        End If

        ' Help files are never stored in last2nd, so it keeps the last file the user chose.
        If OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Help.txt" Then

        ElseIf OpenFileDialog2.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" Then

        Else

            last2nd = OpenFileDialog2.FileName

        End If

20:

        updateStatus2()

        fileDivider.Visible = True
        bottomDivider.Visible = True
        ShowSecondFileToolStripMenuItem.Checked = True
        mainContainer2.Visible = True


        ' Only on first show does statusBar give up bottomAbsMeasure.Height and the labels get the
        ' same top padding. The hide path in ShowSecondFileToolStripMenuItem_Click undoes exactly
        ' this.
        If secondFileStatusIsShown = 0 Then

            statusBar.Height -= Form2.bottomAbsMeasure.Height
            fileLabel.Padding = New Padding(0, Form2.bottomAbsMeasure.Height, 0, 0)
            statusLabel.Padding = New Padding(0, Form2.bottomAbsMeasure.Height, 0, 0)

        End If

        ' With the status bar enabled, the second pane gets its own status bar, and otherwise only
        ' its divider is shown.
        If StatusBarToolStripMenuItem.Checked = True Then

            statusBar2.Visible = True
            bottomDivider2.Visible = False

        Else

            bottomDivider2.Visible = True

        End If

        Resizing()

        Me.Cursor = Cursors.Arrow

        ' If the user agrees, helpFileReload sends the jump to label 5 through the UTF-8 branch,
        ' and secondFileStatusIsShown = 1 keeps the height from being reduced twice. The UTF-8
        ' branch never sets openedInUTF8, so the question is asked at most once per call.
        If openedInUTF8 = 1 Then

            If Form2.Lang.Text = "1" Then

                Select Case MsgBox("Offenbar ist diese Datei UTF-8 kodiert, was bei Sonderzeichen zu Darstellungsfehlern führen kann. Möchten Sie diese Datei jetzt mit UTF-8 öffnen?", vbYesNo Or vbQuestion, "Öffnen")

                    Case vbYes

                        secondFileStatusIsShown = 1
                        helpFileReload = 1
                        openedInUTF8 = 0
                        GoTo 5

                End Select

            Else

                Select Case MsgBox("Apparently, this file is UTF-8 encoded, which can lead to display errors with special characters. Would you like to open this file with UTF-8 now? ", vbYesNo Or vbQuestion, "Open")

                    Case vbYes

                        secondFileStatusIsShown = 1
                        helpFileReload = 1
                        openedInUTF8 = 0
                        GoTo 5

                End Select

            End If

        End If

        ' readError can be set by either read and is reported after the pane is laid out.
        If readError = 1 Then

            If Form2.Lang.Text = "1" Then

                MsgBox("Beim Lesen der Datei trat ein Fehler auf.", vbCritical, "Öffnen")

            Else

                MsgBox("An error occurred while reading the file.", vbCritical, "Open")

            End If

        End If

        ' Leaves the caret in the second pane with nothing selected and records that pane as
        ' active.
        TextBox2.Focus()
        TextBox2.SelectionLength = 0
        Form2.FocusOn.Text = "1"

    End Sub

    ''' <summary>
    ''' Keeps FocusOn in step when the user clicks or tabs into the second pane, and handlers that
    ''' branch on it depend on this.
    ''' </summary>
    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.GotFocus

        On Error Resume Next

        Form2.FocusOn.Text = "1"

    End Sub

    Private Sub TextBox2_MouseUp(sender As Object, e As MouseEventArgs) Handles TextBox2.MouseUp

        On Error Resume Next

        ' Disabling and re-enabling Timer4 restarts its interval, so while clicks or keys keep
        ' coming its tick is pushed back until input pauses.
        If StatusBarToolStripMenuItem.Checked = True Then

            Timer4.Enabled = False
            Timer4.Enabled = True

        End If

    End Sub

    Private Sub TextBox2_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyUp

        On Error Resume Next

        ' ctrlPressed tracks the Ctrl key by hand: KeyDown sets it and KeyUp clears it.
        If e.KeyCode = Keys.ControlKey Then ctrlPressed = 0

        If StatusBarToolStripMenuItem.Checked = True Then

            Timer4.Enabled = False
            Timer4.Enabled = True

        End If

    End Sub

    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown

        On Error Resume Next

        ' While Ctrl is held, the numeric-keypad plus and minus keys call
        ' SchriftVergrößernToolStripMenuItem_Click and SchriftVerkleinernToolStripMenuItem_Click.
        If ctrlPressed = 1 Then

            If e.KeyCode = Keys.Add Then SchriftVergrößernToolStripMenuItem_Click(Me, e)
            If e.KeyCode = Keys.Subtract Then SchriftVerkleinernToolStripMenuItem_Click(Me, e)

        End If

        ' Set after the check, so the Ctrl press itself does nothing, and later keys pressed while
        ' Ctrl is held see ctrlPressed = 1.
        If e.KeyCode = Keys.ControlKey Then ctrlPressed = 1

    End Sub

    ''' <summary>
    ''' A second menu entry for the same show/hide toggle.
    ''' </summary>
    Private Sub ShowSecondFileToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ShowSecondFileToolStripMenuItem1.Click

        On Error Resume Next

        ShowSecondFileToolStripMenuItem_Click(Me, e)

    End Sub

    ''' <summary>
    ''' Saving is triggered on mouse down rather than on click.
    ''' </summary>
    Private Sub SaveSym_MouseDown(sender As Object, e As MouseEventArgs) Handles SaveSym.MouseDown

        On Error Resume Next

        SaveToolStripMenuItem_Click(Me, e)

    End Sub

    ''' <summary>
    ''' Appends the MD5 hash of the selected main-pane text, as lowercase hex, right after the
    ''' selection. The selection is encoded as UTF-8 before hashing. With the second pane active, or
    ''' with nothing selected, the text is left unchanged.
    ''' </summary>
    Private Sub MD5ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MD5ToolStripMenuItem.Click

        On Error Resume Next

        If Form2.FocusOn.Text = "1" Then

            Beep()

        ElseIf TextBox1.SelectionLength = 0 Then

            If Form2.Lang.Text = "1" Then

                MsgBox("Sie müssen zuerst Text markieren.", vbCritical, "Hashwert erstellen")

            Else

                MsgBox("You must select text first.", vbCritical, "Create Hash Value")

            End If

        Else

            Me.Cursor = Cursors.WaitCursor
            notNow = 1

            ' The text and selection are copied into Form2.coUndo, coUndoSelStart and
            ' coUndoSelLength before the text changes.
            Form2.coUndo.Text = TextBox1.Text
            coUndoSelStart = TextBox1.SelectionStart
            coUndoSelLength = TextBox1.SelectionLength

            Dim md5Provider As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
            Dim originalBytes As Byte() = Encoding.UTF8.GetBytes(TextBox1.SelectedText)
            originalBytes = md5Provider.ComputeHash(originalBytes)
            Dim builder As System.Text.StringBuilder = New System.Text.StringBuilder()

            ' Each of the 16 hash bytes becomes two hex digits, with "x2" padding a leading zero,
            ' which gives 32 characters. For example, byte 10 gives "0a".
            For Each b As Byte In originalBytes
                builder.Append(b.ToString("x2"))
            Next

            ' The caret moves to the end of the selection, so the insertion replaces an empty
            ' selection: the selected text stays and " MD5: <hash> " follows it.
            TextBox1.SelectionStart = TextBox1.SelectionStart + TextBox1.SelectionLength : TextBox1.SelectionLength = 0
            TextBox1.SelectedText = " MD5: " & builder.ToString & " "
            notNow = 0
            Me.Cursor = Cursors.Arrow

        End If

    End Sub

End Class
