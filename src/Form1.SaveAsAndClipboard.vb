' Provides the window's Save As command, the Edit menu's clipboard and delete commands, the
' page-width toggle and the layout routine that sizes the window and both text boxes. Save As
' fills and shows the dialog, then takes the file encoding from the chosen filter index. It may
' make a ".bak" copy first, writes the text, and then refreshes the file name, title and status.
' The Edit commands act on TextBox1 unless Form2.FocusOn is "1". Before they change anything they
' store the old text in Form2.coUndo and the old selection in coUndoSelStart/coUndoSelLength, with
' notNow set to 1 while the edit runs. Settings are kept through GetSetting/SaveSetting under one
' application key, and every routine runs under On Error Resume Next, so failures only show where
' Err.Number is read.
Imports System.IO
Imports System.Text
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '########## Variables ##########
    '######## Private ########

    '########## Controls ##########

    '########## Menu ##########

    '######## File ########

    Private Sub SaveAsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        On Error Resume Next
        ' The dialog's title and filter texts follow the language chosen in Form2.Lang: "1"
        ' selects German and any other value selects English.
        If Form2.Lang.Text = "1" Then
            SaveFileDialog1.Title = "Speichern unter"
            SaveFileDialog1.Filter = "Häufige Textformate|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|Häufige Textformate UTF-8-codiert|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|Alle Dateien|*.*"
        Else
            SaveFileDialog1.Title = "Save As"
            SaveFileDialog1.Filter = "Common Text Formats|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|Common Text Formats UTF-8 encoded|*.txt;*.asm;*.asp;*.bas;*.bat;*.c;*.cpp;*.cs;*.css;*.diz;*.htm;*.html;*.inf;*.ini;*.log;*.java;*.js;*.jsp;*.php;*.py;*.pyw;*.reg;*.sql;*.url;*.vb;*.vbs;*.vcf;*.yml;*.xml|All Files|*.*"
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "UTF-8_by_default", 0) = 1 Then
            SaveFileDialog1.FilterIndex = 2
        End If
        ' Filter index 2 is the UTF-8 entry and index 1 is the plain entry, so the dialog opens on
        ' the encoding the current file was loaded or last saved with.
        If isUTF8 = 1 Then
            SaveFileDialog1.FilterIndex = 2
        Else
            SaveFileDialog1.FilterIndex = 1
        End If
        ' A stored folder that no longer exists falls back to the user's Documents folder.
        If Directory.Exists(GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_Folder", FileIO.SpecialDirectories.MyDocuments & "\")) = False Then
            SaveFileDialog1.InitialDirectory = FileIO.SpecialDirectories.MyDocuments & "\"
        Else : SaveFileDialog1.InitialDirectory = GetSetting("SELRINO Text File Editor gen1", "Settings", "Last_Folder", FileIO.SpecialDirectories.MyDocuments & "\")
        End If
        '############# SAVE FILE DIALOG START   #############
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            Dim TargetFolder As String = ""
            ' Scans back from the end for the last path separator so that TargetFolder keeps it,
            ' e.g. "C:\Docs\a.txt" gives "C:\Docs\". With no separator it stays "".
            For count As Integer = Len(SaveFileDialog1.FileName) To 1 Step -1
                If Strings.Right(Strings.Left(SaveFileDialog1.FileName, count), 1) = IO.Path.DirectorySeparatorChar Then
                    TargetFolder = Strings.Left(SaveFileDialog1.FileName, count)
                    Exit For 'Echten Pfad für Datei herausfinden
                End If
            Next
            ' The folder of the chosen file becomes the start folder for the next dialog.
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Last_Folder", TargetFolder)
            ' savingError stays 0 on success and is set to 1 when the backup or the write fails.
            Dim savingError As Integer = 0
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Create_Bak_File", 0) = 1 Then
                ' The program's own Help.txt and Hilfe.txt are never backed up. The empty branch
                ' skips the backup for them and still lets the save go ahead.
                If SaveFileDialog1.FileName = My.Application.Info.DirectoryPath & "\Help.txt" Or SaveFileDialog1.FileName = My.Application.Info.DirectoryPath & "\Hilfe.txt" Then
                ElseIf File.Exists(SaveFileDialog1.FileName) = True Then
                    '#########   create .bak file   #########
                    FileSystem.SetAttr(SaveFileDialog1.FileName & ".bak", FileAttribute.Normal) 'Setzt temporär normale Dateiattibute
                    ' SetAttr on the ".bak" path fails when no backup exists yet, so Err is
                    ' cleared here. That way only a failure of the copy below is counted.
                    Err.Clear()
                    File.Copy(SaveFileDialog1.FileName, SaveFileDialog1.FileName & ".bak", True) ' Überschreibt diese ohne Nachfrage!
                    ' Without the backup that was asked for, the file is not overwritten.
                    If Err.Number > 0 Then savingError = 1 : GoTo 30
                End If
10:
            End If
            Err.Clear()
            ' Index 2 writes UTF-8 with no byte order mark, because UTF8Encoding(False) leaves it
            ' out. The text is written as it is, with no line break added.
            If SaveFileDialog1.FilterIndex = 2 Then
                Dim TextFileStream As New UTF8Encoding(False)
                Dim FileWrite As New StreamWriter(SaveFileDialog1.FileName, False, TextFileStream)
                FileWrite.Write(TextBox1.Text)
                FileWrite.Close()
                ' Err.Number is read once, after Close, so it reports a failure raised by any of
                ' the writer steps above it.
                If Err.Number > 0 Then
                    savingError = 1
                End If
                ' isUTF8 records the encoding just used, so the next Save As opens on the same
                ' filter entry.
                isUTF8 = 1
            Else
                '#########   Start saving   #########
                ' A line break follows the text, so a plain text file always ends with a newline. The
                ' bytes of the default code page are written without a byte order mark.
                File.WriteAllBytes(SaveFileDialog1.FileName, Encoding.Default.GetBytes(TextBox1.Text & vbCrLf)) ' Schreibt Inhalt der TextBox in Datei.
                If Err.Number > 0 Then
                    savingError = 1
                End If
                isUTF8 = 0
            End If
30:
            ' The Open dialog takes the saved path, which keeps the two dialogs pointing at the
            ' same file.
            OpenFileDialog1.FileName = SaveFileDialog1.FileName
            ' Dir returns only the file name. The attribute flags let it also find read-only,
            ' hidden and system files.
            Form2.dnShortener2.Text = FileSystem.Dir(SaveFileDialog1.FileName, vbReadOnly Or vbHidden Or vbSystem)
            fileLabel.Text = Form2.dnShortener2.Text
            dnShorten()
            Me.Text = Dateiname.Text & " – SELRINO Text File Editor"
            Me.Cursor = Cursors.Arrow
            ' On failure the app stays open and the changes flag is kept, and quitAfterSaving is
            ' reset so a pending quit is cancelled.
            If savingError = 1 Then
                If Form2.Lang.Text = "1" Then
                    MsgBox("Beim Speichern trat ein Fehler auf. Bitte speichern Sie diese Datei an einem anderen Ort, um Datenverlust zu vermeiden.", vbCritical, "Speichern unter")
                Else : MsgBox("An error occurred while saving. Please save this file in a different location to avoid data loss.", vbCritical, "Save As")
                End If
                quitAfterSaving = 0
                Exit Sub
            End If
            ' A successful save clears the unsaved-changes flag. If the save was started by a
            ' request to quit, the application then exits.
            changes = 0
            If quitAfterSaving = 1 Then
                Application.Exit()
            End If
        End If
        '############# SAVE FILE DIALOG END   #############
        quitAfterSaving = 0
        updateStatus()
        TextBox1.Focus()
        Form2.FocusOn.Text = "0"
    End Sub

    '###### Edit ######
    Sub SelectAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        On Error Resume Next
        ' FocusOn "1" means the second text box is the active one, and select-all then acts on
        ' TextBox2.
        If Form2.FocusOn.Text = "1" Then
            TextBox2.SelectAll()
        Else : TextBox1.SelectAll()
        End If
    End Sub
    Sub DeleteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        On Error Resume Next
        ' Editing commands only beep when the second box is active; only Copy and Select All act
        ' on it.
        If Form2.FocusOn.Text = "1" Then
            Beep()
        Else
            Me.Cursor = Cursors.WaitCursor
            notNow = 1
            Form2.coUndo.Text = TextBox1.Text
            ' With no selection, one character after the caret is selected so that Delete removes
            ' it. This happens only while Timer5 is off.
            If TextBox1.SelectionLength = 0 Then
                If Timer5.Enabled = False Then
                    TextBox1.SelectionLength = 1
                    coUndoSelStart = TextBox1.SelectionStart
                    coUndoSelLength = TextBox1.SelectionLength
                End If
            Else
                coUndoSelStart = TextBox1.SelectionStart
                coUndoSelLength = TextBox1.SelectionLength
            End If
            TextBox1.SelectedText = ""
            updateStatus()
            notNow = 0
            Me.Cursor = Cursors.Arrow
        End If
    End Sub
    Sub PasteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then
            Beep()
        Else
            Me.Cursor = Cursors.WaitCursor
            notNow = 1
            ' The full text before the paste is saved for undo. If the clipboard holds no text,
            ' GetText gives an empty string and the selection is simply removed.
            Form2.coUndo.Text = TextBox1.Text
            coUndoSelStart = TextBox1.SelectionStart
            coUndoSelLength = TextBox1.SelectionLength
            TextBox1.SelectedText = Clipboard.GetText
            updateStatus()
            notNow = 0
            Me.Cursor = Cursors.Arrow
        End If
    End Sub
    Sub CopyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        If Form2.FocusOn.Text = "1" Then
            ' SetText raises an error for an empty string, which On Error Resume Next swallows.
            ' Copying with no selection therefore leaves the clipboard unchanged.
            Clipboard.SetText(TextBox2.SelectedText)
        Else
            Clipboard.SetText(TextBox1.SelectedText)
        End If
        Me.Cursor = Cursors.Arrow
    End Sub
    Sub CutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CutToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then
            Beep()
        Else
            Me.Cursor = Cursors.WaitCursor
            notNow = 1
            ' The text and selection before the cut are saved for undo. The clipboard is filled
            ' before the selection is cleared.
            Form2.coUndo.Text = TextBox1.Text
            coUndoSelStart = TextBox1.SelectionStart
            coUndoSelLength = TextBox1.SelectionLength
            Clipboard.SetText(TextBox1.SelectedText)
            TextBox1.SelectedText = ""
            updateStatus()
            notNow = 0
            Me.Cursor = Cursors.Arrow
        End If
    End Sub

    '###### View #######

    Private Sub LimitPageWidthToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LimitPageWidthToolStripMenuItem.Click
        On Error Resume Next
        ' The menu check mark and the stored Limit_Page_Width setting are switched together, and
        ' the four limiter lines are shown or hidden with them. Resizing then lays the boxes out
        ' again.
        If LimitPageWidthToolStripMenuItem.Checked = True Then
            LimitPageWidthToolStripMenuItem.Checked = False
            DeleteSetting("SELRINO Text File Editor gen1", "Settings", "Limit_Page_Width")
            leftLimiter.Visible = False
            rightLimiter.Visible = False
            leftLimiter2.Visible = False
            rightLimiter2.Visible = False
            Resizing() 'Resize so that the text fills the available space
        Else : LimitPageWidthToolStripMenuItem.Checked = True
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Limit_Page_Width", 1)
            leftLimiter.Visible = True
            rightLimiter.Visible = True
            leftLimiter2.Visible = True
            rightLimiter2.Visible = True
            Resizing()
        End If
    End Sub
    '#########    Resize    ##########
    Sub Resizing()
        On Error Resume Next
        '###### FULLSCREEN RESIZING START ######
        If FullScreenToolStripMenuItem.Checked = True Then
            Me.Left = 0
            Me.Top = 0
            Me.Width = My.Computer.Screen.Bounds.Width
            Me.Height = My.Computer.Screen.Bounds.Height
        Else
            Me.Left = My.Computer.Screen.WorkingArea.Left
            Me.Top = My.Computer.Screen.WorkingArea.Top
            Me.Width = My.Computer.Screen.WorkingArea.Width
            Me.Height = My.Computer.Screen.WorkingArea.Height
        End If
        '#####   FULLSCREEN RESIZING END   ######
        '###### oskSpace height adaptation ######
        If My.Computer.Screen.Bounds.Height > My.Computer.Screen.Bounds.Width Then
            oskSpace.Height = CInt(Fix(My.Computer.Screen.Bounds.Height / 3))
        Else
            oskSpace.Height = CInt(Fix(My.Computer.Screen.Bounds.Height / 2.5))
        End If
        controlPanel.Left = Me.Width - controlPanel.Width
        If ShowSecondFileToolStripMenuItem.Checked = True Then
            ' The second file's pane takes 0.382 of the height left after the menu bar, which
            ' counts as 0 in full screen, and after any keyboard space. For example, (1040 − 24) ×
            ' 0.382 = 388.1, which gives 388.
            Dim os = MenuStrip1.Height
            If FullScreenToolStripMenuItem.Checked = True Then os = 0
            If oskSpace.Visible = True Then os += oskSpace.Height
            mainContainer2.Height = CInt(Fix((Me.Height - os) * 0.382))
        End If
        '#### LIMIT_PAGE_WIDTH RESIZING START ####
        If LimitPageWidthToolStripMenuItem.Checked = True Then
            ' When the limit is wider than the space available, both boxes fill their containers.
            ' The routine returns early, so the status label width, the refresh and the
            ' isMinimized handling below do not run on this path.
            If Form2.limitPageWidth_Measure.Width > mainContainer.Width Then
                TextBox1.Left = 0
                TextBox1.Width = mainContainer.Width
                TextBox1.Height = mainContainer.Height
                TextBox2.Left = 0
                TextBox2.Width = mainContainer2.Width
                TextBox2.Height = mainContainer2.Height - TextBox2.Top - Form2.bottomAbsMeasure.Height
                Exit Sub
            Else 'Limit text width only if limit is smaller than free space
                TextBox1.Width = Form2.limitPageWidth_Measure.Width
                TextBox1.Height = mainContainer.Height
                ' The box is centred in its container. For example, a container width of 1000 and
                ' a box width of 600 give Left = 500 − 300 = 200, with the limiter lines at 199
                ' and 800.
                TextBox1.Left = Fix(mainContainer.Width / 2) - Fix(TextBox1.Width / 2)
                leftLimiter.Left = TextBox1.Left - 1
                rightLimiter.Left = TextBox1.Left + TextBox1.Width
                TextBox2.Width = Form2.limitPageWidth_Measure.Width
                ' TextBox2's height leaves room below it for the strip whose size
                ' Form2.bottomAbsMeasure gives.
                TextBox2.Height = mainContainer2.Height - TextBox2.Top - Form2.bottomAbsMeasure.Height
                TextBox2.Left = Fix(mainContainer2.Width / 2) - Fix(TextBox2.Width / 2)
                leftLimiter2.Left = TextBox2.Left - 1
                rightLimiter2.Left = TextBox2.Left + TextBox2.Width
            End If
            '#####  LIMIT_PAGE_WIDTH RESIZING END  #####
        Else
            ' Without a page limit, each box starts after the left margin taken from
            ' Form2.leftMargin and runs to the container's right edge.
            TextBox1.Left = Form2.leftMargin.Width
            TextBox1.Width = mainContainer.Width - TextBox1.Left
            TextBox1.Height = mainContainer.Height
            TextBox2.Left = Form2.leftMargin.Width
            TextBox2.Width = mainContainer2.Width - TextBox2.Left
            TextBox2.Height = mainContainer2.Height - TextBox2.Top - Form2.bottomAbsMeasure.Height
        End If
        ' The file name label gets whatever width the status label and the status bar padding
        ' leave, with the left padding counted twice.
        fileLabel.Width = statusBar.Width - statusLabel.Width - (statusBar.Padding.Left * 2)
        Me.Refresh()
        ' After the window comes back from being minimized, Timer2 is switched off and on again,
        ' which restarts its interval.
        If isMinimized = 1 Then
            isMinimized = 0
            Timer2.Enabled = False
            Timer2.Enabled = True
        End If
    End Sub
End Class
